/*
 * Builds small .xlsx workbooks in the temp folder with ClosedXML and feeds them to
 * clsImportaExcel, then checks what it left in invoice_info and autofactura_request. A last test
 * calls clsAutoFactura.Enviar directly. Libro writes headers in row 1 and data from row 2, then
 * adds an empty second sheet after the data sheet. Each test deletes the ids it uses before
 * running, so reruns only see their own rows.
 */
using System;
using System.IO;
using ClosedXML.Excel;
using MerchantBLLWPF.Modelos;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    /// <summary>clsImportaExcel (Excel through the XlsIO stand-in) and clsAutoFactura against the point-of-sale stand-in (lib_pdv.py).</summary>
    public class ExcelTests
    {
        /// <summary>
        /// Headers go to row 1 and each entry of filas to the next row down. Every value passes
        /// through XLCellValue.FromObject, so numbers stay numeric cells and strings stay text. The
        /// file name is fixed per call site, and saving again replaces the earlier workbook of that
        /// name.
        /// </summary>
        private static string Libro(string nombre, string[] encabezados, params object[][] filas)
        {
            string ruta = Path.Combine(Path.GetTempPath(), nombre);
            using (var wb = new XLWorkbook())
            {
                var ws = wb.Worksheets.Add("Hoja1");
                for (int c = 0; c < encabezados.Length; c++) ws.Cell(1, c + 1).Value = encabezados[c];
                for (int r = 0; r < filas.Length; r++)
                    for (int c = 0; c < filas[r].Length; c++) ws.Cell(r + 2, c + 1).Value = XLCellValue.FromObject(filas[r][c]);
                wb.Worksheets.Add("Notas");
                wb.SaveAs(ruta);
            }
            return ruta;
        }

        [Fact]
        public void ImportsInvoicesFromASheet()
        {
            TestDb.Exec("DELETE FROM invoice_info WHERE sale_order_id IN (8801, 8802)");
            string libro = Libro("facturas.xlsx", new[] { "no.Ordenplataforma", "Folio", "Serie", "UUID", "fecha de venta", "sale_order_id", "EstadoSAT" },
                new object[] { "REF-8801", "F100", "A", "uuid-8801", "2024-05-03", 8801, "Vigente" },
                new object[] { "REF-8802", "F101", "A", "uuid-8802", "sin fecha", 8802, "Cancelado" });
            var imp = new clsImportaExcel();
            // The two data rows are counted; the header row is not.
            Assert.Equal(2, imp.VerificaExcel(libro));
            Assert.Equal(2, imp.ExcelADatatable(libro, 1).Rows.Count);
            imp.ImportaExcel(libro, 1);
            // Row 8801 has a parsable sale date, which lands in invoice_date. Row 8802 has 'sin
            // fecha' and ends with a NULL date_created, while its SAT status is still imported.
            Assert.Equal(new DateTime(2024, 5, 3), Convert.ToDateTime(TestDb.Scalar("SELECT invoice_date FROM invoice_info WHERE sale_order_id = 8801")));
            Assert.Equal(DBNull.Value, TestDb.Scalar("SELECT date_created FROM invoice_info WHERE sale_order_id = 8802"));
            Assert.Equal("Cancelado", TestDb.Scalar("SELECT SAT_status FROM invoice_info WHERE sale_order_id = 8802"));
        }

        [Fact]
        public void SendsEachSaleToThePointOfSaleAndRecordsTheAnswer()
        {
            TestDb.Exec("DELETE FROM autofactura_request WHERE sale_order_id IN ('8803', '8804', '8805'); DELETE FROM product WHERE product_id IN (8803, 8804)");
            // Product 8803 has a category the point of sale accepts and 8804 one it refuses; the
            // category_id is what the request sends as stock_id.
            TestDb.Exec("INSERT INTO product (product_id, category_id, product_name, seller_sku, reference) VALUES (8803, '56101500', 'Silla', 'SILLA-8803', 'R8803'), (8804, '99999999', 'Otro', 'OTRO-8804', 'R8804')");
            string libro = Libro("ventas.xlsx", new[] { "sale_order_id", "Número de operación", "customer_id", "Título", "Precio unitario", "Cantidad", "SKU de la publicación" },
                new object[] { "8803", "ML-8803", "1", "Silla gris", 1160, 2, "SILLA-8803" },
                new object[] { "8804", "ML-8804", "1", "Otro", 100, 1, "OTRO-8804" },
                new object[] { "8805", "ML-8803", "1", "Silla & mesa", 999999.99, 1, "R8803" });
            // Each sheet row is sent as its own request, and the request and response strings are
            // logged in autofactura_request under that row's sale_order_id.
            new clsImportaExcel().EnviaAF(libro, 1);
            Assert.Equal("1", TestDb.Scalar("SELECT response_id FROM autofactura_request WHERE sale_order_id = '8803'"));
            // The total 2320.00 is the unit price 1160 times the quantity 2.
            Assert.Contains("OK: Venta registrada OK, total 2320.00", (string)TestDb.Scalar("SELECT response_str FROM autofactura_request WHERE sale_order_id = '8803'"));
            Assert.Contains("items[0][stock_id]=56101500", (string)TestDb.Scalar("SELECT request_str FROM autofactura_request WHERE sale_order_id = '8803'"));
            // A category the point of sale does not stock is refused.
            Assert.Contains("ERROR: Partida 0: articulo 99999999 no existe", (string)TestDb.Scalar("SELECT response_str FROM autofactura_request WHERE sale_order_id = '8804'"));
            // Row 8805 names its product by reference R8803 instead of seller_sku and is still
            // accepted.
            Assert.Equal("1", TestDb.Scalar("SELECT response_id FROM autofactura_request WHERE sale_order_id = '8805'"));
            // The price keeps its cents, and the title's reserved form characters travel escaped.
            Assert.Contains("OK: Venta registrada OK, total 999999.99", (string)TestDb.Scalar("SELECT response_str FROM autofactura_request WHERE sale_order_id = '8805'"));
            Assert.Contains("items[0][description]=ML-8803_8805_Silla%20%26%20mesa&", (string)TestDb.Scalar("SELECT request_str FROM autofactura_request WHERE sale_order_id = '8805'"));
        }

        [Fact]
        public void AnUnreachablePointOfSaleIsReportedAsAFailedAnswer()
        {
            // Both calls return a result object rather than throwing: ref=X comes back with
            // success false, and a body without ref gets the missing-reference message.
            var r = new clsAutoFactura().Enviar("ref=X");
            Assert.Equal(false, r.success);
            Assert.Equal("Falta la referencia", new clsAutoFactura().Enviar("x=1").msg);
        }
    }
}
