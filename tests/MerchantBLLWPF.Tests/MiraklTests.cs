/*
 * Exercises mdlLiverpool's marketplace calls: reading and confirming tracking numbers, confirming
 * shipment, fetching PDF and ZPL labels, registering a self-made label, and reshaping carrier
 * label layouts. Each test clears or seeds its own rows through TestDb, calls the model, and then
 * checks three things: the returned string, the file written under TestDb.Guias() with the order
 * id as its name, and the rows left in tables such as pcg_request, shipping_label_info and
 * sale_order_comments. Label text is read back with PdfTests.Texto, and page sizes with
 * PdfTests.Hojas. Each test works on its own order id, so no test's rows overlap another's.
 */
using System.Linq;
using System;
using System.IO;
using System.Text;
using MerchantBLLWPF.Modelos;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    /// <summary>mdlLiverpool (Liverpool and Coppel, Mirakl) against the Mirakl stand-in (lib_mirakl.py).</summary>
    public class MiraklTests
    {
        [Fact]
        public void ReadsTheCoppelTrackingAndDownloadsItsLabel()
        {
            // Both tables are cleared first so the COUNT checks below find exactly the rows this
            // run wrote, not rows left by an earlier run.
            TestDb.Exec("DELETE FROM shipping_label_info WHERE sale_order_id = 8301");
            TestDb.Exec("DELETE FROM pcg_request WHERE sale_order_id = '8301'");
            // One instance serves every call in this test; nothing here depends on state it may
            // keep between calls.
            var lp = new mdlLiverpool();
            // A 14-character reference loses its last two characters, as the marketplace ids do.
            string referencia = "CP20000001-A01", carrier = "", pedido = "8301";
            // The three ref arguments are both input and output: the call returns the tracking
            // number, shortens referencia from 14 to 12 characters ("CP20000001-A01" becomes
            // "CP20000001-A") and fills carrier, which started empty.
            Assert.Equal("794611112222", lp._gettrackignumberCoppel(ref referencia, ref carrier, ref pedido));
            Assert.Equal("CP20000001-A", referencia);
            Assert.Equal("FEDEX", carrier);
            // Reading the tracking also stores a shipping_label_info row keyed by order and
            // tracking number, carrying the service type.
            Assert.Equal("EXP", TestDb.Scalar("SELECT service_type FROM shipping_label_info WHERE sale_order_id = 8301 AND tracking_number = '794611112222'"));
            // The call and its answer are logged as text.
            Assert.Equal(1L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM pcg_request WHERE sale_order_id = '8301' AND request_str LIKE '%order_ids=CP20000001-A' AND response_str LIKE '%794611112222%'")));

            // The label comes back as base64, and the same bytes are expected on disk as 8301.pdf,
            // so the returned value and the written file must match byte for byte.
            string b64 = lp.GetLabelCoppel("CP20000001-A", "8301");
            Assert.Equal(Convert.FromBase64String(b64), File.ReadAllBytes(Path.Combine(TestDb.Guias(), "8301.pdf")));
            Assert.Contains("Guia: 794611112222", PdfTests.Texto(Convert.FromBase64String(b64)));

            // An order whose prices carry cents is read too, and logged with them.
            referencia = "CP20000003-A";
            // carrier and pedido keep the values from the first call; this reference already has
            // 12 characters, and the log check expects it sent unshortened.
            Assert.Equal("794633334444", lp._gettrackignumberCoppel(ref referencia, ref carrier, ref pedido));
            // The LIKE pattern expects the logged answer to keep the decimal price as it came,
            // 1299.9, rather than a rounded or reformatted number.
            Assert.Equal(1L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM pcg_request WHERE sale_order_id = '8301' AND request_str LIKE '%order_ids=CP20000003-A' AND response_str LIKE '%\"total_price\":1299.9%'")));
        }

        [Fact]
        public void ConfirmsTrackingThenShipment()
        {
            // Only the log is cleared: the check below counts one refused request, and older rows
            // for this order would inflate that count.
            TestDb.Exec("DELETE FROM pcg_request WHERE sale_order_id = '8302'");
            var lp = new mdlLiverpool();
            // No label before a tracking number is given; shipping needs one too.
            Assert.Equal("0", lp.GetLabelCoppel("CP20000002-A", "8302"));
            // Tracking is confirmed before shipping; the test expects both steps to succeed in
            // this order.
            Assert.True(lp.ConfirmShippingTrackingNumberCoppel("CP20000002-A", "794699990000", "8302"));
            Assert.True(lp.ConfirmShippingCoppel("CP20000002-A", "8302"));
            string referencia = "CP20000002-A", carrier = "", pedido = "8302";
            // Reading back returns the number confirmed above, which shows the confirmation
            // reached the marketplace.
            Assert.Equal("794699990000", lp._gettrackignumberCoppel(ref referencia, ref carrier, ref pedido));
            // Shipped orders take no further tracking: the marketplace's refusal is logged and reported.
            Assert.False(lp.ConfirmShippingTrackingNumberCoppel("CP20000002-A", "1", "8302"));
            // The log row pairs the JSON request carrying tracking number "1" with the
            // marketplace's error text, so a refused call is still traceable.
            Assert.Equal(1L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM pcg_request WHERE sale_order_id = '8302' AND request_str LIKE '%\"tracking_number\":\"1\"%' AND response_str LIKE '%is SHIPPED, not SHIPPING%'")));
        }

        [Fact]
        public void ConfirmsALiverpoolTracking()
        {
            var lp = new mdlLiverpool();
            // The confirmation returns true; the label is only fetched after it.
            Assert.True(lp.ConfirmShippingTrackingNumberLP("LP1000001", "LPG123", "DHL", "8303"));
            // Two packages: their labels are merged into one file of two pages.
            var pdf = Convert.FromBase64String(lp.GetLabel("LP1000001", "8303", "Fedex"));
            // The merged two-page label must also be the file written as 8303.pdf.
            Assert.Equal(pdf, File.ReadAllBytes(Path.Combine(TestDb.Guias(), "8303.pdf")));
            Assert.Contains("Paquete 2 de 2", PdfTests.Texto(pdf));
            // Shipment is confirmed last, after the label has been fetched.
            Assert.True(lp.ConfirmShippingLP("LP1000001", "8303"));
        }

        [Fact]
        public void ConfirmsABigTicketTrackingAsLiverpoolsOwnCarrier()
        {
            var lp = new mdlLiverpool();
            // The second argument is null here and the call still succeeds; the label that follows
            // carries the guide number given as the third argument.
            Assert.True(lp.ConfirmShippingGuiasPropias("LP1000004", null, "BT-0004", "BigTicket", "8307"));
            // The label the marketplace then gives names Liverpool as the carrier.
            string texto = PdfTests.Texto(Convert.FromBase64String(lp.GetLabel("LP1000004", "8307", "DHL")));
            Assert.Contains("Liverpool", texto);
            Assert.Contains("Guia: BT-0004", texto);
        }

        [Fact]
        public void ReadsTheStoredLiverpoolLabel()
        {
            // The stored row is removed first so the first read starts from an empty table for
            // this order.
            TestDb.Exec("DELETE FROM sale_order_tracking_number WHERE sale_order_id = 8308");
            var lp = new mdlLiverpool();
            // With no row the method returns null, not "0" or an empty string.
            Assert.Null(lp.GetLabelPDFLP("8308"));
            // The row holds a fixed base64 text as the stored label.
            TestDb.Exec("INSERT INTO sale_order_tracking_number (sale_order_id, tracking_number, tracking_base64, label_type, date_created) VALUES (8308, 'LPG-8308', 'QkFTRTY0', 1, NOW())");
            // The stored text comes back unchanged; the method reads it without rendering it or
            // checking it.
            Assert.Equal("QkFTRTY0", lp.GetLabelPDFLP("8308"));
        }

        [Fact]
        public void DownloadsLiverpoolZplLabels()
        {
            var lp = new mdlLiverpool();
            // esPdf starts true so the assertion below proves the call set it to false.
            bool esPdf = true;
            // Two printer labels: each comes back in base64, each followed by "|".
            string[] partes = lp.GetLabelZPL("LP1000002", "8305", "Fedex", ref esPdf).Split('|');
            Assert.False(esPdf);
            Assert.Equal(3, partes.Length);
            Assert.Equal("", partes[2]);
            // The second part decodes to ZPL text; ZPL labels begin with the ^XA command.
            string zpl = Encoding.UTF8.GetString(Convert.FromBase64String(partes[1]));
            Assert.StartsWith("^XA", zpl);
            Assert.Contains("Paquete 2 de 2", zpl);
            // DHL takes the first label only, returned as is.
            esPdf = true;
            // With DHL the answer has no separator, so the whole string decodes as one label, the
            // first of the two.
            Assert.Contains("Paquete 1 de 2", Encoding.UTF8.GetString(Convert.FromBase64String(lp.GetLabelZPL("LP1000002", "8305", "DHL", ref esPdf))));
            Assert.False(esPdf);
            // An order without labels answers with an error, not a zip: "0".
            Assert.Equal("0", lp.GetLabelZPL("LP9999999", "8305", "Fedex", ref esPdf));
        }

        [Fact]
        public void CreatesABigTicketLabelThatIsAPdf()
        {
            // esPdf starts false so the assertion proves the call switched it to true: despite its
            // name, this method returns a PDF.
            bool esPdf = false;
            var pdf = Convert.FromBase64String(new mdlLiverpool().CreateLabelZPLBigTicket("LP1000003", "8306", "DHL", ref esPdf));
            Assert.True(esPdf);
            // The returned PDF is also written as 8306.pdf.
            Assert.Equal(pdf, File.ReadAllBytes(Path.Combine(TestDb.Guias(), "8306.pdf")));
            Assert.Contains("Guia: JD0140000003", PdfTests.Texto(pdf));
        }

        [Fact]
        public void RegistersAnOwnLabelWithLiverpoolLogistics()
        {
            // The endpoint and token settings are written to configuration before the call, which
            // reads them from there; the endpoint is a TestDb.Stub path.
            TestDb.Config("ENPOINT-LP", TestDb.Stub("lib_liverpoollp/guias"));
            TestDb.Config("LIVERPOOL-TOKEN", "lp-key-0001");
            // Several statements run in one Exec so the inserts below start without clashing rows
            // for this order, product and warehouse.
            TestDb.Exec("DELETE FROM sale_order_header WHERE sale_order_id = 8304; DELETE FROM sale_order_detail WHERE sale_order_id = 8304; DELETE FROM sale_order_comments WHERE sale_order_id = 8304; DELETE FROM product WHERE product_id = 8304; DELETE FROM warehouse WHERE warehouse_id = 83");
            TestDb.Exec("INSERT INTO product (product_id, seller_sku, product_name, weight, height, width, length, category_id) VALUES (8304, 'SOFA-1', 'Sofa', 25.00, 80.00, 90.00, 200.00, 1)");
            TestDb.Exec("INSERT INTO warehouse (warehouse_id, company, contact_name, address_1, address_2, city, state, zipcode) VALUES (83, 'Comercializadora', 'Almacen', 'Industria 1', 'Apodaca', 'Apodaca', 'Nuevo Leon', '66600')");
            // The order's comments (sent as "entre_calles") hold quotes and a line break.
            TestDb.Exec("INSERT INTO sale_order_header (sale_order_id, shipping_recipient, shipping_address1, shipping_address2, shipping_city, shipping_state, shipping_zipcode, shipping_phone, reference_order_number, comments) " +
                        "VALUES (8304, 'Marta Solis', 'Insurgentes 300', '5', 'CDMX', 'CDMX', '03100', '5512345678', 'LP10000042-A', @p0)", "Entre \"Sur 1\" y Norte 2\nPorton azul");
            TestDb.Exec("INSERT INTO sale_order_detail (sale_order_id, product_id, quantity) VALUES (8304, 8304, 1)");
            // A one-page A6 PDF stands for the carrier label being registered, sent as base64.
            string etiqueta = Convert.ToBase64String(PdfTests.Etiqueta(iTextSharp.text.PageSize.A6, "FEDEX 794600000042"));
            var lp = new mdlLiverpool();
            var r = lp.ConfirmacionShippingLavelLP("8304", "794600000042", etiqueta, "LP10000042-A", "83", "1", "8304", "FedEx", "LPN-1", "1");
            Assert.Equal("OK", r.TipoRespuesta);
            // The pack id saved on the header starts with the reference's characters without its
            // "-A" suffix; the test expects the whole value exactly.
            Assert.Equal("LP10000042000001" + "2425", TestDb.Scalar("SELECT pack_id FROM sale_order_header WHERE sale_order_id = 8304"));
            // The text returned in Respuesta is also what is saved as the order's comment.
            Assert.Equal(r.Respuesta, TestDb.Scalar("SELECT comments FROM sale_order_comments WHERE sale_order_id = 8304"));
            // The same guide twice: the refusal is recorded as a comment only.
            Assert.Equal("ERR", lp.ConfirmacionShippingLavelLP("8304", "794600000042", etiqueta, "LP10000042-A", "83", "1", "8304", "FedEx", "LPN-1", "1").TipoRespuesta);
            // Two calls leave two comment rows: one for the success, one for the refusal.
            Assert.Equal(2L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM sale_order_comments WHERE sale_order_id = 8304")));
        }

        [Fact]
        public void EachLiverpoolLayoutGivesItsLabelSizeAndPages()
        {
            // The header is recreated so the comments that trigger the store pick-up note are the
            // only ones for this order.
            TestDb.Exec("DELETE FROM sale_order_header WHERE sale_order_id = 8310");
            TestDb.Exec("INSERT INTO sale_order_header (sale_order_id, customer_id, comments) VALUES (8310, 106, 'Click & Collect in Liverpool Store')");
            var lp = new mdlLiverpool();
            // Each tuple pairs a layout name with a method group taking the base64 label and the
            // order id and returning base64 or "0"; Hojas runs each in turn on the same order.
            var disenos = new (string nombre, Func<string, string, string> hacer)[]
            {
                ("Liverpool", lp.ManipulatePdf), ("DHL", lp.ManipulatePdfDHL), ("Fedex", lp.ManipulatePdfFedex), ("Ienvios", lp.ManipulatePdfIenvios),
                ("Redpack", lp.ManipulatePdfRedpack), ("99Min", lp.ManipulatePdf99Min), ("FedexCoppel", lp.ManipulatePdfFedexCoppel),
                ("FedexCoppelNew", lp.ManipulatePdfFedexCoppelNew), ("PaqueteExpress", lp.ManipulatePdfPaqueteExpress),
            };
            // 10 x 20 cm pages (283 x 567 points): Liverpool and DHL drop the closing page and add the store pick-up note
            // the order's comments ask for; the letter FedEx label for Coppel stays letter; PaqueteExpress lies the third
            // page only, across.
            Assert.Equal(new[]
            {
                "Liverpool 283x567 3", "DHL 283x567 3", "Fedex 283x567 3", "Ienvios 283x567 3", "Redpack 283x567 3",
                "99Min 283x567 3", "FedexCoppel 612x792 3", "FedexCoppelNew 283x567 3", "PaqueteExpress 567x283 1",
            }, disenos.Select(d => PdfTests.Hojas(d.nombre, d.hacer, "8310")).ToList());
        }
    }
}
