using System;
using System.IO;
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
            TestDb.Exec("DELETE FROM shipping_label_info WHERE sale_order_id = 8301");
            var lp = new mdlLiverpool();
            // A 14-character reference loses its last two characters, as the marketplace ids do.
            string referencia = "CP20000001-A01", carrier = "", pedido = "8301";
            Assert.Equal("794611112222", lp._gettrackignumberCoppel(ref referencia, ref carrier, ref pedido));
            Assert.Equal("CP20000001-A", referencia);
            Assert.Equal("FEDEX", carrier);
            Assert.Equal("EXP", TestDb.Scalar("SELECT service_type FROM shipping_label_info WHERE sale_order_id = 8301 AND tracking_number = '794611112222'"));

            string b64 = lp.GetLabelCoppel("CP20000001-A", "8301");
            Assert.Equal(Convert.FromBase64String(b64), File.ReadAllBytes(Path.Combine(TestDb.Guias(), "8301.pdf")));
            Assert.Contains("Guia: 794611112222", PdfTests.Texto(Convert.FromBase64String(b64)));
        }

        [Fact]
        public void ConfirmsTrackingThenShipment()
        {
            TestDb.Exec("DELETE FROM pcg_request WHERE sale_order_id = '8302'");
            var lp = new mdlLiverpool();
            // No label before a tracking number is given; shipping needs one too.
            Assert.Equal("0", lp.GetLabelCoppel("CP20000002-A", "8302"));
            Assert.True(lp.ConfirmShippingTrackingNumberCoppel("CP20000002-A", "794699990000", "8302"));
            Assert.True(lp.ConfirmShippingCoppel("CP20000002-A", "8302"));
            string referencia = "CP20000002-A", carrier = "", pedido = "8302";
            Assert.Equal("794699990000", lp._gettrackignumberCoppel(ref referencia, ref carrier, ref pedido));
            // Shipped orders take no further tracking: the marketplace's refusal is logged.
            lp.ConfirmShippingTrackingNumberCoppel("CP20000002-A", "1", "8302");
            Assert.Equal(1L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM pcg_request WHERE sale_order_id = '8302' AND request_str LIKE '%\"tracking_number\":\"1\"%' AND response_str LIKE '%is SHIPPED, not SHIPPING%'")));
        }

        [Fact]
        public void ConfirmsALiverpoolTracking()
        {
            var lp = new mdlLiverpool();
            Assert.True(lp.ConfirmShippingTrackingNumberLP("LP1000001", "LPG123", "DHL", "8303"));
            // Two packages: their labels are merged into one file of two pages.
            var pdf = Convert.FromBase64String(lp.GetLabel("LP1000001", "8303", "Fedex"));
            Assert.Equal(pdf, File.ReadAllBytes(Path.Combine(TestDb.Guias(), "8303.pdf")));
            Assert.Contains("Paquete 2 de 2", PdfTests.Texto(pdf));
            Assert.True(lp.ConfirmShippingLP("LP1000001", "8303"));
        }
    
        [Fact]
        public void RegistersAnOwnLabelWithLiverpoolLogistics()
        {
            TestDb.Config("ENPOINT-LP", TestDb.Stub("lib_liverpoollp/guias"));
            TestDb.Config("LIVERPOOL-TOKEN", "lp-key-0001");
            TestDb.Exec("DELETE FROM sale_order_header WHERE sale_order_id = 8304; DELETE FROM sale_order_detail WHERE sale_order_id = 8304; DELETE FROM sale_order_comments WHERE sale_order_id = 8304; DELETE FROM product WHERE product_id = 8304; DELETE FROM warehouse WHERE warehouse_id = 83");
            TestDb.Exec("INSERT INTO product (product_id, seller_sku, product_name, weight, height, width, length, category_id) VALUES (8304, 'SOFA-1', 'Sofa', 25.00, 80.00, 90.00, 200.00, 1)");
            TestDb.Exec("INSERT INTO warehouse (warehouse_id, company, contact_name, address_1, address_2, city, state, zipcode) VALUES (83, 'Comercializadora', 'Almacen', 'Industria 1', 'Apodaca', 'Apodaca', 'Nuevo Leon', '66600')");
            TestDb.Exec("INSERT INTO sale_order_header (sale_order_id, shipping_recipient, shipping_address1, shipping_address2, shipping_city, shipping_state, shipping_zipcode, shipping_phone, reference_order_number) " +
                        "VALUES (8304, 'Marta Solis', 'Insurgentes 300', '5', 'CDMX', 'CDMX', '03100', '5512345678', 'LP10000042-A')");
            TestDb.Exec("INSERT INTO sale_order_detail (sale_order_id, product_id, quantity) VALUES (8304, 8304, 1)");
            string etiqueta = Convert.ToBase64String(PdfTests.Etiqueta(iTextSharp.text.PageSize.A6, "FEDEX 794600000042"));
            var lp = new mdlLiverpool();
            var r = lp.ConfirmacionShippingLavelLP("8304", "794600000042", etiqueta, "LP10000042-A", "83", "1", "8304", "FedEx", "LPN-1", "1");
            Assert.Equal("OK", r.TipoRespuesta);
            Assert.Equal("LP10000042000001" + "2425", TestDb.Scalar("SELECT pack_id FROM sale_order_header WHERE sale_order_id = 8304"));
            Assert.Equal(r.Respuesta, TestDb.Scalar("SELECT comments FROM sale_order_comments WHERE sale_order_id = 8304"));
            // The same guide twice: the refusal is recorded as a comment only.
            Assert.Equal("ERR", lp.ConfirmacionShippingLavelLP("8304", "794600000042", etiqueta, "LP10000042-A", "83", "1", "8304", "FedEx", "LPN-1", "1").TipoRespuesta);
            Assert.Equal(2L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM sale_order_comments WHERE sale_order_id = 8304")));
        }
    }
}
