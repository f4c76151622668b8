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
    }
}
