/*
 * Works through mdlLinio and mdlLinio2 in the order the marketplace enforces for one order item:
 * read, mark packed, mark ready to ship, then fetch the label document. Item replaces the
 * m_linioorderitem row for an order before each test. A refused step is seen as a response whose
 * success part is null, not as an exception. The layout test runs every Linio PDF layout through
 * PdfTests.Hojas.
 */
using System.Linq;
using System;
using MerchantBLLWPF.Modelos;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    /// <summary>mdlLinio and mdlLinio2 against the Linio stand-in (lib_linio.py), which checks the HMAC signature.</summary>
    public class LinioTests
    {
        /// <summary>
        /// Deleting by OrderNumber before the insert keeps a single row per order, always with
        /// status_bloq 0.
        /// </summary>
        private static void Item(string orden, string item, string linioOid)
        {
            TestDb.Exec("DELETE FROM m_linioorderitem WHERE OrderNumber = @p0", orden);
            TestDb.Exec("INSERT INTO m_linioorderitem (OrderNumber, OrderItemId, linio_oid, status_bloq) VALUES (@p0, @p1, @p2, 0)", orden, item, linioOid);
        }

        [Fact]
        public void PacksShipsAndPrintsAnOrderItem()
        {
            Item("208800101", "6600101", "3300101");
            var linio = new mdlLinio();
            var pedido = linio.GetOrder("208800101", "6600101");
            Assert.Equal("SILLA-01", pedido.SuccessResponse.Body.OrderItems.OrderItem.Sku);

            // A label is refused before the item is ready to ship.
            Assert.Null(linio.GetDocument("208800101", "6600101").SuccessResponse);
            // Packing returns the package id PK followed by the item id, here PK6600101.
            Assert.Equal("PK6600101", linio.SetStatusToPackedByMarketplace("208800101", "6600101").SuccessResponse.Body.OrderItems.OrderItem.PackageId);
            Assert.Equal("208800101", linio.SetStatusToReadyToShip("208800101", "6600101").SuccessResponseReadyToShip.BodyReadyToShip.OrderItemsReadyToShip.OrderItemReadyToShip.PurchaseOrderNumberReadyToShip);
            var doc = linio.GetDocument("208800101", "6600101").SuccessResponse.Body.Documents.Document;
            Assert.Equal("application/pdf", doc.MimeType);
            Assert.Contains("Guia: LIN6600101", PdfTests.Texto(Convert.FromBase64String(doc.File)));

            TestDb.Exec("DELETE FROM sale_order_tracking_number WHERE tracking_number = 'LIN6600101'");
            // Calling InsertaBase64Linio twice for the same tracking number must leave one row, so
            // repeated label downloads do not duplicate sale_order_tracking_number.
            linio.InsertaBase64Linio("8601", "LIN6600101", doc.File);
            linio.InsertaBase64Linio("8601", "LIN6600101", doc.File);
            Assert.Equal(1L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM sale_order_tracking_number WHERE tracking_number = 'LIN6600101' AND tracking_base64 = @p0", doc.File)));
        }

        [Fact]
        public void TheSecondVersionReadsItemsAsAListAndChecksTheOrderOfSteps()
        {
            Item("208800102", "6600102", "3300102");
            var linio = new mdlLinio2();
            var pedido = linio.GetOrder("208800102", "6600102");
            // mdlLinio2 binds OrderItem as a List, so an order with two items yields both SKUs in
            // the order they came.
            Assert.Equal(new[] { "MESA-01", "BANCO-01" }, pedido.SuccessResponse.Body.OrderItems.OrderItem.ConvertAll(i => i.Sku));
            // Ready to ship before packing is refused: no success part.
            Assert.Null(linio.SetStatusToReadyToShip("208800102", "6600102").SuccessResponseReadyToShip);
            // Packing first is what lets the second ready-to-ship call return its success part.
            linio.SetStatusToPackedByMarketplace("208800102", "6600102");
            Assert.Equal("208800102", linio.SetStatusToReadyToShip("208800102", "6600102").SuccessResponseReadyToShip.BodyReadyToShip.OrderItemsReadyToShip.OrderItemReadyToShip.PurchaseOrderNumberReadyToShip);
        }

        [Fact]
        public void EachLinioLayoutGivesItsLabelSizeAndPages()
        {
            var linio = new mdlLinio();
            var disenos = new (string nombre, Func<string, string, string> hacer)[]
            {
                ("Linio", linio.ManipulatePdf), ("ServiEntrega", linio.ManipulateServiEntregaPdf), ("Deprisa", linio.ManipulateDeprisaPdf),
                ("RedPack", linio.ManipulatePdfRedPack), ("ClubPremier", linio.ManipulatePdfClubPremier), ("99minutos", linio.ManipulateLinio99minutos),
                ("Pickit", linio.ManipulateLinioPickit), ("FlechaAmarilla", linio.ManipulatePdfFlechaAmarilla), ("PdfLinio", linio.ManipulatePdfLinio),
            };
            // 10 x 20 cm pages (283 x 567 points) without the closing page; ServiEntrega and Deprisa keep the first page
            // only, ManipulatePdfLinio every page.
            Assert.Equal(new[]
            {
                "Linio 283x567 2", "ServiEntrega 283x567 1", "Deprisa 283x567 1", "RedPack 283x567 2", "ClubPremier 283x567 2",
                "99minutos 283x567 2", "Pickit 283x567 2", "FlechaAmarilla 283x567 2", "PdfLinio 283x567 3",
            }, disenos.Select(d => PdfTests.Hojas(d.nombre, d.hacer, "8310")).ToList());
        }
    }
}
