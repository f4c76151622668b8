/*
 * Exercises mdlMercadoLibre over its whole flow. That covers login with the access token stored in
 * m_configuration, reading orders and shipments, and relaying and laying out label PDFs. It also
 * covers copying shipment data into sale_order_header, pushing tracking numbers, messaging the
 * buyer and splitting orders. Conectado stores the token under MCO_ACCESS_TOKEN_COML and checks
 * that Login hands it back, so each connected test starts from a logged-in instance. Rows a test
 * relies on are deleted and reinserted first, and pcg_request rows are counted per sale order and
 * source to see which calls logged a request. Layout results are measured with PdfPig, and the TCC
 * test builds its own source sheet with iTextSharp.
 */
using System;
using System.IO;
using System.Linq;
using iTextSharp.text;
using MerchantBLLWPF.Modelos;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    /// <summary>mdlMercadoLibre against the Mercado Libre stand-in (stubs/servers/handlers/lib_mercadolibre.py).</summary>
    public class MercadoLibreTests
    {
        /// <summary>
        /// This is the value Conectado stores and expects Login to return; the refused-token test
        /// uses a different one to get a 401.
        /// </summary>
        private const string Token = "APP_USR-5555-TEST";

        private static mdlMercadoLibre Conectado()
        {
            TestDb.Config("MCO_ACCESS_TOKEN_COML", Token);
            var ml = new mdlMercadoLibre();
            Assert.Equal(Token, ml.Login());
            return ml;
        }

        [Fact]
        public void ReadsAnOrderItsShipmentAndRelaysItsLabel()
        {
            var ml = Conectado();
            clsPedidoMercadoLibre pedido = ml.GetOrder("2000001234567890");
            Assert.Equal(2000001234567890, pedido.id);
            Assert.Equal("paid", pedido.status);
            // The shipment id comes from the order's shipping block and is converted to long for
            // GetShipmentInfo.
            var envio = ml.GetShipmentInfo(Convert.ToInt64(pedido.shipping.id));
            Assert.Equal("MEL41000000001FMX", envio.TrackingNumber);
            Assert.Equal("ready_to_ship", envio.Status);

            // The raw label is saved as guias/8101.pdf, and the same bytes come back
            // base64-encoded.
            string b64 = ml.GetLabelPDF(envio.Id, "8101");
            Assert.Equal(Convert.FromBase64String(b64), File.ReadAllBytes(Path.Combine(TestDb.Guias(), "8101.pdf")));
            Assert.Contains("Guia: MEL41000000001FMX", PdfTests.Texto(Convert.FromBase64String(b64)));

            // The 10x20 cm layout keeps the label page and drops Mercado Libre's closing summary page.
            var nueva = Convert.FromBase64String(ml.ManipulateMercadoEnviosPdf(b64, "8101"));
            // A page of 283.46 by 566.93 points is 10 by 20 cm at 72 points per inch (10 / 2.54 *
            // 72 = 283.46), checked to the nearest point.
            using (var d = UglyToad.PdfPig.PdfDocument.Open(nueva))
            {
                var pagina = Assert.Single(d.GetPages());
                Assert.Equal(283.46, pagina.Width, 0);
                Assert.Equal(566.93, pagina.Height, 0);
                Assert.Contains("Ana Lopez", pagina.Text);
            }
        }

        [Fact]
        public void CopiesTheShipmentStateToTheSaleOrder()
        {
            // The user and order are recreated each run. The other lookup columns take the
            // smallest existing id of their table, so the insert points at rows that exist without
            // assuming fixed ids.
            TestDb.Exec("DELETE FROM sale_order_header WHERE reference_order_number = '2000001234567890'; DELETE FROM `user` WHERE user_id = 8106");
            TestDb.Exec("INSERT INTO `user` (user_id, user_name) VALUES (8106, 'ventas')");
            TestDb.Exec("INSERT INTO sale_order_header (sale_order_id, reference_order_number, customer_id, user_id, sale_order_type_id, payment_id, sale_order_status_id, carrier_id) " +
                        "VALUES (8106, '2000001234567890', (SELECT MIN(customer_id) FROM customer), 8106, (SELECT MIN(sale_order_type_id) FROM sale_order_type), " +
                        "(SELECT MIN(payment_id) FROM sale_order_payment_list), (SELECT MIN(sale_order_status_id) FROM sale_order_status), (SELECT MIN(carrier_id) FROM carrier))");
            var ml = Conectado();
            var pedido = ml.GetOrder("2000001234567890");
            // ActualizaEstatus returns the rows it changed, one here, matched by
            // reference_order_number. The following assertions show the tracking number, provider,
            // status and shipment id copied from the shipment.
            Assert.Equal(1, ml.ActualizaEstatus(pedido, ml.GetShipmentInfo(41000000001)));
            Assert.Equal("MEL41000000001FMX", TestDb.Scalar("SELECT tracking_number FROM sale_order_header WHERE sale_order_id = 8106"));
            Assert.Equal("MEL Distribution", TestDb.Scalar("SELECT shipment_provider FROM sale_order_header WHERE sale_order_id = 8106"));
            Assert.Equal("ready_to_ship", TestDb.Scalar("SELECT shipping_status FROM sale_order_header WHERE sale_order_id = 8106"));
            Assert.Equal("41000000001", TestDb.Scalar("SELECT shipping_id_number FROM sale_order_header WHERE sale_order_id = 8106"));
            // An order that is not in the database changes nothing.
            Assert.Equal(0, ml.ActualizaEstatus(ml.GetOrder("2000001234567891"), ml.GetShipmentInfo(41000000002)));
            // The second order model: the stored tracking number stays, and the sale order type becomes 0.
            Assert.Equal(1, ml.ActualizaEstatus2(ml.GetOrder2("2000001234567890"), ml.GetShipmentInfo(41000000001)));
            Assert.Equal(0L, Convert.ToInt64(TestDb.Scalar("SELECT sale_order_type_id FROM sale_order_header WHERE sale_order_id = 8106")));
        }

        [Fact]
        public void ARefusedTokenGivesAnEmptyOrderAndLabelErrorsAreKept()
        {
            // Token is assigned directly and Login is skipped, so the request goes out with a
            // token the service refuses.
            var ml = new mdlMercadoLibre { Token = "APP_USR-WRONG" };
            var pedido = ml.GetOrder("2000001234567890");
            // The 401 body still parses: no id, and its "status" field carries the HTTP code.
            Assert.Null(pedido.id);
            Assert.Equal("401", pedido.status);
            // A cancelled shipment has no label: the error body is saved and given back as it came.
            var bueno = Conectado();
            // The label request for a cancelled shipment returns the service's JSON error body in
            // place of PDF bytes.
            string b64 = bueno.GetLabelPDF(41000000002, "8102");
            Assert.Contains("cancelled", System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(b64)));
            // The layout method answers "0" when given that error body instead of a PDF.
            Assert.Equal("0", bueno.ManipulateMercadoEnviosPdf(b64, "8102"));
        }

        [Fact]
        public void PushesTrackingAndSendsTheBuyerMessage()
        {
            var ml = Conectado();
            TestDb.Exec("DELETE FROM m_meliorder WHERE meli_oid = '2000001234567893'; DELETE FROM pcg_request WHERE sale_order_id = '8103'");
            TestDb.Exec("INSERT INTO m_meliorder (meli_oid, buyer_id) VALUES ('2000001234567893', 77004)");
            // The carrier code is prefixed to the tracking number, so FDX and 123456789 become
            // FDX123456789. The shipment moves to shipped, and one request is logged under ML.
            string r = ml.MeliUpdOrderTracking(8103, "2000001234567893", "41000000004", "123456789", "FDX");
            Assert.Contains("\"tracking_number\": \"FDX123456789\"", r);
            Assert.Equal("shipped", ml.GetShipmentInfo(41000000004).Status);
            Assert.Equal(1L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM pcg_request WHERE sale_order_id = '8103' AND source = 'ML'")));

            // The buyer id must be the shipment's receiver.
            TestDb.Exec("UPDATE m_meliorder SET buyer_id = 1 WHERE meli_oid = '2000001234567893'");
            // The buyer id is taken from m_meliorder for the order, so setting it to 1 makes the
            // service refuse the update.
            Assert.Contains("receiver_id does not match", ml.MeliUpdOrderTracking(8103, "2000001234567893", "41000000004", "1", "FDX"));

            // The message is logged under 'Mensaje ML', and the logged request text contains TME1_
            // followed by the order id.
            var msg = ml.EnviaMensaje("2000001234567893", "8103");
            Assert.False(string.IsNullOrEmpty(msg.id));
            Assert.Equal("available", msg.status);
            Assert.Contains("TME1_2000001234567893", (string)TestDb.Scalar("SELECT request_str FROM pcg_request WHERE sale_order_id = '8103' AND source = 'Mensaje ML'"));
        }

        [Fact]
        public void TheOtherTrackingVersionsReachTheShipment()
        {
            var ml = Conectado();
            TestDb.Exec("DELETE FROM m_meliorder WHERE meli_oid = '2000001234567894'; DELETE FROM pcg_request WHERE sale_order_id = '8107'");
            TestDb.Exec("INSERT INTO m_meliorder (meli_oid, buyer_id) VALUES ('2000001234567894', 77005)");
            // Two PUTs: the tracking number alone, then the shipped status.
            Assert.Contains("\"status\": \"shipped\"", ml.MeliUpdOrderTrackingNew(8107, "2000001234567894", "41000000005", "555", "FDX"));
            Assert.Equal("555", ml.GetShipmentInfo(41000000005).TrackingNumber);
            // This version also sends the bare number, and it logs one row under ML_1_5.
            ml.MeliUpdOrderTracking_1_5(8107, "2000001234567894", "41000000005", "556", "FDX");
            Assert.Equal("556", ml.GetShipmentInfo(41000000005).TrackingNumber);
            Assert.Equal(1L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM pcg_request WHERE sale_order_id = '8107' AND source = 'ML_1_5'")));
            // A seller notification with the carrier's tracking address.
            Assert.Contains("\"status\": \"received\"", ml.MeliUpdOrderTracking_1_5_New(8107, "2000001234567894", "41000000005", "557", "FEDEX"));
            Assert.Equal(2L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM pcg_request WHERE sale_order_id = '8107' AND source = 'ML_1_5'")));
        }

        [Fact]
        public void MovesAnOrderToAShipmentOfItsOwn()
        {
            var ml = Conectado();
            // The split moves the order to a shipment of its own and cancels the original
            // shipment, so a second split of it is refused.
            Assert.Contains("\"orders\": [{\"id\": \"2000001234567895\"}]", ml.MeliSplitOrder(8108, "2000001234567895", "41000000006", "OTHER"));
            Assert.Equal("cancelled", ml.GetShipmentInfo(41000000006).Status);
            // The refusal comes back as the answer's body.
            Assert.Contains("cannot be split", ml.MeliSplitOrder(8108, "2000001234567895", "41000000006", "OTHER"));
        }

        [Fact]
        public void SplitsAShipmentInTwoPacks()
        {
            var ml = Conectado();
            // With "5" the split is refused and returns false; with "4" it succeeds, returns true
            // and cancels the original shipment.
            Assert.False(ml.MeliSplitOrderNew(8104, "2000001234567892", "41000000003", "OTHER", "5"));
            Assert.True(ml.MeliSplitOrderNew(8104, "2000001234567892", "41000000003", "OTHER", "4"));
            Assert.Equal("cancelled", ml.GetShipmentInfo(41000000003).Status);
        }

        [Fact]
        public void SplitsTccSheetsIntoOneLabelPerPage()
        {
            // A letter sheet cut in three bands: labels in the top and bottom ones, a short note in the middle one,
            // which has neither 60 characters nor a keyword and is dropped.
            byte[] hoja;
            // A letter page is 792 points tall, so thirds of 264 points put the texts at heights
            // 700, 400 and 100 in the top, middle and bottom band.
            using (var ms = new MemoryStream())
            {
                var doc = new Document(PageSize.Letter);
                var w = iTextSharp.text.pdf.PdfWriter.GetInstance(doc, ms);
                doc.Open();
                var cb = w.DirectContent;
                cb.BeginText();
                cb.SetFontAndSize(iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.HELVETICA, iTextSharp.text.pdf.BaseFont.CP1252, false), 10);
                cb.ShowTextAligned(Element.ALIGN_LEFT, "REMESA 111 DATOS DESTINO Cliente Uno", 40, 700, 0);
                cb.ShowTextAligned(Element.ALIGN_LEFT, "nota", 40, 400, 0);
                cb.ShowTextAligned(Element.ALIGN_LEFT, "REMESA 333 RUTA 9 DESTINO Cliente Tres", 40, 100, 0);
                cb.EndText();
                doc.Close();
                hoja = ms.ToArray();
            }
            var ml = new mdlMercadoLibre();
            // Each band that carries label text becomes its own page, so the note's band gives no
            // page.
            string b64 = ml.ManipulateTCCPdfSplitLabels(Convert.ToBase64String(hoja), "8105");
            using (var d = UglyToad.PdfPig.PdfDocument.Open(Convert.FromBase64String(b64)))
            {
                Assert.Equal(2, d.NumberOfPages);
                // Each page is 10 points shorter than its 264-point band: 254.
                Assert.Equal(264 - 10, d.GetPage(1).Height, 0);
                Assert.Contains("Cliente Uno", d.GetPage(1).Text);
                Assert.Contains("Cliente Tres", d.GetPage(2).Text);
            }
        }

        [Fact]
        public void EachCarrierLayoutGivesItsLabelSizeAndPages()
        {
            // Laid out again and again for the same order.
            var ml = new mdlMercadoLibre();
            // CoordinadoraV2 and CoordinadoraExito take a third argument, fixed here at 1 and 4 so
            // they fit the two-string delegate. The 4 is what gives CoordinadoraExito its four
            // pages.
            var disenos = new (string nombre, Func<string, string, string> hacer)[]
            {
                ("Carta", ml.ManipulatePdf),
                ("Coordinadora", ml.ManipulateCoordinadoraPdf),
                ("CoordinadoraV2", (b, n) => ml.ManipulateCoordinadoraV2Pdf(b, n, 1)),
                ("CoordinadoraExito", (b, n) => ml.ManipulateCoordinadoraExitoPdf(b, n, 4)),
                ("Envia", ml.ManipulateEnviaPdf),
                ("EnviaEstandar", ml.ManipulateEnviaEstandarPdf),
                ("Falabella", ml.ManipulateFalabellaPdf),
                ("MensajerosUrbanos", ml.ManipulateMensajerosUrbanosPdf),
                ("Deprisa", ml.ManipulateDeprisaPdf),
                ("TCC", ml.ManipulateTCCPdf),
                ("ServiEntrega", ml.ManipulateServiEntregaPdf),
                ("ServiEntregaV2", ml.ManipulateServiEntregaV2Pdf),
                ("Sams", ml.Manipulate_SamsPdf),
                ("RedPack", ml.ManipulatePdfRedPack),
                ("PaqueteExpress", ml.ManipulatePdfPaqueteExpress),
                ("PaqueteExpress2", ml.ManipulatePdfPaqueteExpress2),
                ("DHL", ml.ManipulatePdfDHL),
                ("MEL", ml.ManipulatePdfMEL),
                ("Estafeta", ml.ManipulatePdfEstafeta),
                ("Estafeta2", ml.ManipulatePdfEstafeta2),
                ("Estafeta3Renvilor", ml.ManipulatePdfEstafeta3Renvilor),
                ("IENVIOS", ml.ManipulatePdfIENVIOS),
                ("99Min", ml.ManipulatePdf99Min),
                ("99MinShopee", ml.ManipulatePdf99MinShopee),
            };
            // Hojas returns "name widthxheight pages" for each layout, so all layouts are compared
            // in one assertion.
            var hechos = disenos.Select(d => PdfTests.Hojas(d.nombre, d.hacer, "8110")).ToList();
            // Page size in points (10 cm = 283, 15 cm = 425, 20 cm = 567) and the pages kept: the layouts that drop the
            // marketplace's closing page keep two, ServiEntrega the first only, PaqueteExpress2 the third only, and
            // CoordinadoraExito one copy per piece.
            Assert.Equal(new[]
            {
                "Carta 693x536 3", "Coordinadora 283x425 3", "CoordinadoraV2 283x425 3", "CoordinadoraExito 283x567 4",
                "Envia 283x425 3", "EnviaEstandar 283x567 2", "Falabella 283x425 3", "MensajerosUrbanos 283x567 2",
                "Deprisa 283x425 3", "TCC 283x425 3", "ServiEntrega 283x425 1", "ServiEntregaV2 283x425 1", "Sams 283x567 3",
                "RedPack 283x567 3", "PaqueteExpress 612x383 3", "PaqueteExpress2 567x283 1", "DHL 283x567 2", "MEL 283x425 2",
                "Estafeta 283x567 3", "Estafeta2 283x567 3", "Estafeta3Renvilor 283x567 3", "IENVIOS 283x567 3",
                "99Min 283x567 3", "99MinShopee 283x567 3",
            }, hechos);
            // The letter label is turned to fit the landscape page: its first line stays on the page.
            using (var d = UglyToad.PdfPig.PdfDocument.Open(Convert.FromBase64String(ml.ManipulatePdf(Convert.ToBase64String(PdfTests.Etiqueta(PageSize.Letter, "Guia pagina 1")), "8110"))))
            {
                var hoja = d.GetPage(1);
                Assert.NotEmpty(hoja.Letters);
                // Every glyph's top must lie between 0 and the page height, which fails if turning
                // the label pushes text off the page.
                Assert.All(hoja.Letters, l => Assert.InRange(l.GlyphRectangle.Top, 0, hoja.Height));
            }
        }
    }
}
