/*
 * Drives clsFedex through rating, label creation, Carta Porte documents and multi-piece shipments.
 * Fila builds a one-row DataTable from name/value pairs. Origen, Destino and Producto use it to
 * supply the warehouse, recipient and product rows, with the column names the class reads. Cotiza
 * leaves the name of the quoted service in Tipo. The multi-piece test assigns Tipo itself before
 * creating shipments.
 */
using System;
using System.Data;
using System.Linq;
using MerchantBLLWPF.Modelos;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    /// <summary>clsFedex against the FedEx stand-ins: rates on fedex.py (shared with the program), labels and Carta Porte on lib_fedex.py.</summary>
    public class FedexTests
    {
        /// <summary>
        /// Columns are created in the order of the pairs and Rows.Add fills them by position, so
        /// names and values must stay aligned. The returned row stays attached to its new table.
        /// </summary>
        private static DataRow Fila(params (string, object)[] valores)
        {
            var t = new DataTable();
            foreach (var v in valores) t.Columns.Add(v.Item1);
            return t.Rows.Add(valores.Select(v => v.Item2).ToArray());
        }

        private static DataRow Origen() => Fila(("contact_name", "Almacen Norte"), ("company", "Comercializadora"), ("contact_email", "a@b.mx"),
            ("contact_phone", "8180000000"), ("address_1", "Av. Industria 1"), ("address_2", ""), ("city", "Monterrey"), ("statecode", "NL"),
            ("zipcode", "64000"), ("warehouse_id", "3"), ("state_2", "NLE"), ("zipcode_2", "64000"));

        /// <summary>
        /// The zip code is written to both shipping_zipcode and zipcode. That one argument switches
        /// the destination between 06000, which is served, and 68000, which is not.
        /// </summary>
        private static DataRow Destino(string cp) => Fila(("shipping_recipient", "Ana Lopez"), ("shipping_phone", "5550000000"),
            ("shipping_address1", "Juarez 100"), ("shipping_address2", ""), ("shipping_neighborhood", "Centro"), ("shipping_city", "Ciudad"),
            ("shipping_zipcode", cp), ("sale_order_id", "8201"), ("state", "CMX"), ("zipcode", cp), ("quantity", "2"), ("total_cost_tax_inc", "1160"));

        private static DataRow Producto() => Fila(("weight", "3"), ("height", "30"), ("length", "40"), ("width", "20"), ("seller_sku", "SILLA-01"),
            ("category_id", "56101500"), ("product_name", "Silla"));

        [Fact]
        public void QuotesThenCreatesALabel()
        {
            TestDb.Exec("DELETE FROM pcg_request WHERE sale_order_id = '8201'");
            var fx = new clsFedex();
            var cotizacion = fx.Cotiza(Origen(), Destino("06000"), Producto(), "8201", "REF-8201", 1);
            Assert.Equal(wsFedexRate.NotificationSeverityType.SUCCESS, cotizacion.HighestSeverity);
            Assert.Equal("FEDEX_EXPRESS_SAVER", fx.Tipo);
            Assert.True(cotizacion.RateReplyDetails[0].RatedShipmentDetails[0].ShipmentRateDetail.TotalNetCharge.Amount > 0);

            var guia = fx.CreaGuia(Origen(), Destino("06000"), Producto(), "8201", "REF-8201");
            Assert.Equal(wsFedexShip.NotificationSeverityType.SUCCESS, guia.HighestSeverity);
            var pieza = guia.CompletedShipmentDetail.CompletedPackageDetails[0];
            Assert.Contains("TRK# " + pieza.TrackingIds[0].TrackingNumber, PdfTests.Texto(pieza.Label.Parts[0].Image));
            // After the delete at the start, the calls above for order 8201 leave exactly two
            // requests logged under 'Merch Fedex'.
            Assert.Equal(2L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM pcg_request WHERE sale_order_id = '8201' AND source = 'Merch Fedex'")));

            // A Carta Porte succeeds for the tracking number just issued, and an unknown number
            // gives false rather than an exception.
            Assert.True(fx.CreaCartaPorte(Origen(), Destino("06000"), Producto(), "8201", "REF-8201", pieza.TrackingIds[0].TrackingNumber));
            Assert.False(fx.CreaCartaPorte(Origen(), Destino("06000"), Producto(), "8201", "REF-8201", "000000000000"));
            // The return: the customer sends back to the warehouse.
            Assert.True(fx.CreaCartaPorteReturn(Origen(), Destino("06000"), Producto(), "8201", "REF-8201", pieza.TrackingIds[0].TrackingNumber));
        }

        [Fact]
        public void AnUnservedDestinationIsQuotedAgainAsTwoDayFreight()
        {
            var fx = new clsFedex();
            // The express service is not offered for 68000, so the quote is retried as
            // FEDEX_2_DAY_FREIGHT, which then reports success and stays in Tipo.
            var cotizacion = fx.Cotiza(Origen(), Destino("68000"), Producto(), "8202", "REF-8202", 2);
            Assert.Equal(wsFedexRate.NotificationSeverityType.SUCCESS, cotizacion.HighestSeverity);
            Assert.Equal("FEDEX_2_DAY_FREIGHT", fx.Tipo);
        }

        [Fact]
        public void MultiPieceShipmentsTakeEachSequenceOnce()
        {
            var fx = new clsFedex { Tipo = "FEDEX_EXPRESS_SAVER" };
            // The master shipment's tracking id is what links each further piece sent through MPS.
            var master = fx.CreaMultiguas(Origen(), Destino("06000"), Producto(), "8203", "REF-8203", "2");
            string mps = master.CompletedShipmentDetail.MasterTrackingId.TrackingNumber;
            var segunda = fx.MPS(Origen(), Destino("06000"), Producto(), "8203", "REF-8203", mps, "2");
            Assert.Equal(wsFedexShip.NotificationSeverityType.SUCCESS, segunda.HighestSeverity);
            Assert.NotEqual(mps, segunda.CompletedShipmentDetail.CompletedPackageDetails[0].TrackingIds[0].TrackingNumber);
            // The same sequence sent a second time under the same master is refused with ERROR
            // severity.
            var repetida = fx.MPS(Origen(), Destino("06000"), Producto(), "8203", "REF-8203", mps, "2");
            Assert.Equal(wsFedexShip.NotificationSeverityType.ERROR, repetida.HighestSeverity);
        }
    }
}
