/*
 * Exercises mdlClaro end to end. Each test first deletes and then reinserts the
 * m_claroshoporderitem and sale_order_header rows it needs, so a rerun starts from the same state.
 * It then calls the class and checks both the returned objects and what was written back to the
 * database. The first test chains GetOrder, ActualizaEstatus and GetLabel, passing the order it
 * read to the status update. The last test runs every ManipulatePdf layout through PdfTests.Hojas
 * and compares page size and page count.
 */
using System.Linq;
using System;
using System.IO;
using MerchantBLLWPF.Modelos;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    /// <summary>mdlClaro against the ClaroShop stand-in (lib_claroshop.py), which checks the request signature.</summary>
    public class ClaroTests
    {
        [Fact]
        public void ReadsAnOrderUpdatesItsStatusAndFetchesItsLabel()
        {
            // The order reference and the sale order id both key the cleanup, so the inserts that
            // follow cannot collide with rows left by an earlier run.
            TestDb.Exec("DELETE FROM m_claroshoporderitem WHERE claroshop_order_number = 'CSREF-1'; DELETE FROM sale_order_header WHERE sale_order_id = 8501");
            TestDb.Exec("INSERT INTO m_claroshoporderitem (cs_id, claroshop_order_number, estatus, guia, estatus_guia) VALUES ('CS55001', 'CSREF-1', 'Pendiente', '', '')");
            TestDb.Exec("INSERT INTO sale_order_header (sale_order_id, reference_order_number, date_add, tracking_number, shipping_status) VALUES (8501, 'CSREF-1', '2024-05-01', '794655550001', 'nuevo')");
            var claro = new mdlClaro();
            clsPedidoClaro pedido = claro.GetOrder("CSREF-1");
            Assert.Equal("Pendiente de envio", pedido.estatuspedido.estatus);
            Assert.Equal("SILLA-01", pedido.productos[0].sku);

            // One row changes: shipping_status goes from 'nuevo' to the status the service
            // reported for the order with reference CSREF-1.
            Assert.Equal(1, claro.ActualizaEstatus(pedido, "CSREF-1"));
            Assert.Equal("Pendiente de envio", TestDb.Scalar("SELECT shipping_status FROM sale_order_header WHERE sale_order_id = 8501"));

            // The label's pdf field is base64, and the decoded PDF prints the tracking number
            // stored on sale order 8501.
            clsGuiaClaro guia = claro.GetLabel("CSREF-1", 80, "8501");
            Assert.Equal("success", (string)guia.Datos["estatus"]);
            Assert.Contains("Guia: 794655550001", PdfTests.Texto(Convert.FromBase64String((string)guia.Datos["pdf"])));
        }

        [Fact]
        public void AnUnknownOrderOrATrackingOfAnotherOrderIsAnError()
        {
            TestDb.Exec("DELETE FROM m_claroshoporderitem WHERE claroshop_order_number = 'CSREF-2'; DELETE FROM sale_order_header WHERE sale_order_id = 8502");
            TestDb.Exec("INSERT INTO m_claroshoporderitem (cs_id, claroshop_order_number) VALUES ('CS99999', 'CSREF-2')");
            TestDb.Exec("INSERT INTO sale_order_header (sale_order_id, reference_order_number, date_add, tracking_number) VALUES (8502, 'CSREF-2', '2024-05-01', '794655550001')");
            var claro = new mdlClaro();
            // The order row exists, but no status comes back for it, so estatuspedido is null;
            // GetLabel for the same reference answers with estatus error instead of throwing.
            Assert.Null(claro.GetOrder("CSREF-2").estatuspedido);
            Assert.Equal("error", (string)claro.GetLabel("CSREF-2", 80, "8502").Datos["estatus"]);
            // No order row at all: the method gives null.
            Assert.Null(claro.GetOrder("CSREF-NONE"));
        }

        [Fact]
        public void EachClaroLayoutGivesItsLabelSizeAndPages()
        {
            var claro = new mdlClaro();
            // Each layout method takes two strings and returns a string, so one Select can run all
            // six on the same input and order id.
            var disenos = new (string nombre, Func<string, string, string> hacer)[]
            {
                ("Claro", claro.ManipulatePdf), ("FedexClaro", claro.ManipulatePdfFedexClaro), ("ShopeeEstafeta", claro.ManipulatePdfShopeeEstafeta),
                ("ShopeeExpress", claro.ManipulatePdfShopeeExpress), ("Sears", claro.ManipulatePdfSears), ("PaqueteExpress", claro.ManipulatePdfPaqueteExpress),
            };
            // 10 x 20 cm pages (283 x 567 points) with every page; PaqueteExpress lies the third page only, across.
            Assert.Equal(new[]
            {
                "Claro 283x567 3", "FedexClaro 283x567 3", "ShopeeEstafeta 283x567 3", "ShopeeExpress 283x567 3", "Sears 283x567 3",
                "PaqueteExpress 567x283 1",
            }, disenos.Select(d => PdfTests.Hojas(d.nombre, d.hacer, "8210")).ToList());
        }
    }
}
