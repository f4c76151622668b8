/*
 * Covers the remaining helpers. ExcelImporter bulk-loads a sheet into zipcode_state, and
 * clsSendMail reads its settings from m_configuration and mails an order's label over TLS. cls_Api
 * reads the invoicing URLs and token, and a credit-note response is bound from JSON. Settings are
 * written with TestDb.Config before each call because the classes read them from the database. The
 * mail test finds the message by comparing the receiving directory's file list before and after
 * the send.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Net;
using ClosedXML.Excel;
using MerchantBLLWPF.Modelos;
using MerchantUltimateCOL.Utils;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    public class ImporterAndMailTests
    {
        [Fact]
        public void ExcelImporterBulkLoadsMappedRows()
        {
            // Row 1 holds a title and row 2 the headers, so 2 is passed as the header row. The
            // blank row 5 ends the data, which is why 99003 in row 6 is never loaded.
            string libro = Path.Combine(Path.GetTempPath(), "codigos.xlsx");
            using (var wb = new XLWorkbook())
            {
                var ws = wb.Worksheets.Add("CP");
                ws.Cell(1, 1).Value = "Catalogo de codigos";
                ws.Cell(2, 1).Value = "CP"; ws.Cell(2, 2).Value = "Estado";
                ws.Cell(3, 1).Value = "99001"; ws.Cell(3, 2).Value = "Zacatecas";
                ws.Cell(4, 1).Value = "99002"; ws.Cell(4, 2).Value = "Zacatecas";
                ws.Cell(6, 1).Value = "99003"; ws.Cell(6, 2).Value = "after the blank row: not read";
                wb.SaveAs(libro);
            }
            TestDb.Exec("DELETE FROM zipcode_state WHERE zipcode LIKE '9900%'");
            // The lines follow the table's column order.
            bool cpPrimero = Convert.ToString(TestDb.Scalar("SELECT column_name FROM information_schema.columns WHERE table_schema = DATABASE() AND table_name = 'zipcode_state' ORDER BY ordinal_position LIMIT 1")) == "zipcode";
            // The first lambda turns each sheet row into a value, and the second turns that value
            // into one tab-separated line for the bulk load.
            new ExcelImporter(TestDb.ConnectionString).ImportToMySql(libro, 2, "zipcode_state",
                r => new { Cp = Convert.ToString(r.GetValue(0)), Estado = Convert.ToString(r.GetValue(1)) },
                e => cpPrimero ? e.Cp + "\t" + e.Estado : e.Estado + "\t" + e.Cp);
            Assert.Equal(2L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM zipcode_state WHERE zipcode LIKE '9900%' AND state = 'Zacatecas'")));
        }

        [Fact]
        public void SendmailNeedsItsSettingsAndATlsServer()
        {
            TestDb.Exec("DELETE FROM m_configuration WHERE name = 'NOTIFICACIONES-APPS-HOST'");
            // The settings are read before the try: a missing one throws to the caller.
            Assert.Throws<IndexOutOfRangeException>(() => new clsSendMail().Sendmail("Hola", "1", "8901", "T1"));

            TestDb.Config("NOTIFICACIONES-APPS-HOST", "127.0.0.1");
            TestDb.Config("NOTIFICACIONES-APPS-PUERTO", "1");
            TestDb.Config("NOTIFICACIONES-MERCHANT-EMAIL", "etiquetas@example.mx");
            TestDb.Config("NOTIFICACIONES-MERCHANT-PASS", "x");
            TestDb.Config("NOTIFICACIONES-MAILS-COLOMBIA", "a@example.mx|b@example.mx");
            TestDb.Exec("DELETE FROM `user` WHERE user_id = 8901");
            TestDb.Exec("INSERT INTO `user` (user_id, user_email) VALUES (8901, 'u@example.mx')");
            // No label file for the order, and no server: the send fails and gives false.
            Assert.False(new clsSendMail().Sendmail("Hola", "8901", "8901", "T1"));
        }

        [Fact]
        public void SendmailMailsTheOrdersLabelOverTls()
        {
            TestDb.Config("NOTIFICACIONES-APPS-HOST", "127.0.0.1");
            TestDb.Config("NOTIFICACIONES-APPS-PUERTO", Environment.GetEnvironmentVariable("STUB_SMTP_PORT") ?? "8025");
            TestDb.Config("NOTIFICACIONES-MERCHANT-EMAIL", "etiquetas@example.mx");
            TestDb.Config("NOTIFICACIONES-MERCHANT-PASS", "etiquetas-pass");
            TestDb.Config("NOTIFICACIONES-MAILS-COLOMBIA", "a@example.mx|b@example.mx");
            TestDb.Exec("REPLACE INTO `user` (user_id, user_email) VALUES (8901, 'u@example.mx')");
            // The label is looked up as guias/<order>.pdf under ExportRoot, which is why the
            // attachment is named 8902.pdf.
            File.WriteAllText(Path.Combine(MerchantBLLWPF.Properties.Settings.Default.ExportRoot, "guias", "8902.pdf"), "%PDF-1.4 etiqueta");
            string buzon = Environment.GetEnvironmentVariable("WELDENEX_MAIL_DIR") ?? "/tmp/weldenex-mail";
            // The files already in the mailbox folder are remembered, so the single new file after
            // the send is the message produced here.
            var antes = Directory.Exists(buzon) ? Directory.GetFiles(buzon) : new string[0];
            // The caller trusts the stand-in's self-signed certificate.
            ServicePointManager.ServerCertificateValidationCallback = (s, c, ch, e) => c.Subject == "CN=127.0.0.1";
            try
            {
                Assert.True(new clsSendMail().Sendmail("Guias adjuntas", "8901", "8902", "T1"));
                string correo = File.ReadAllText(Directory.GetFiles(buzon).Except(antes).Single());
                // Both addresses in NOTIFICACIONES-MAILS-COLOMBIA reach the envelope, since the
                // setting is split on the pipe character.
                Assert.Contains("X-Envelope-To: a@example.mx, b@example.mx", correo);
                Assert.Contains("Pedido: 8902", correo);
                Assert.Contains("8902.pdf", correo);
                // A refused password gives false.
                TestDb.Config("NOTIFICACIONES-MERCHANT-PASS", "otra");
                Assert.False(new clsSendMail().Sendmail("Guias adjuntas", "8901", "8902", "T1"));
            }
            finally
            {
                ServicePointManager.ServerCertificateValidationCallback = null;
            }
        }

        [Fact]
        public void ClsApiReadsTheInvoicingSettings()
        {
            TestDb.Config("SIIGO_URL_NOTA_CREDITO", "http://127.0.0.1/siigo/nc");
            TestDb.Config("SIIGO_URL_PDF", "http://127.0.0.1/siigo/pdf");
            TestDb.Config("SIIGO_TOKE_FACTURA", "tok-9");
            var api = new cls_Api(new clsConexion.DataAccessLayer());
            // The tuple holds the credit-note URL, the token read from SIIGO_TOKE_FACTURA, and a
            // third value that is empty here.
            Assert.Equal(("http://127.0.0.1/siigo/nc", "tok-9", ""), api.ObtenerApiNotaCredito());
            Assert.Equal("http://127.0.0.1/siigo/pdf", api.ObtenerApiPDF().url);
            // A connection that cannot open leaves every value empty.
            Assert.Equal(("", "", ""), new cls_Api(new clsConexion.DataAccessLayer { connectionString = "Server=127.0.0.1;Port=1;Database=x" }).ObtenerApiNotaCredito());
        }

        [Fact]
        public void ACreditNoteResponseReadsAFractionalDiscount()
        {
            // Percentage and value bind as decimals, so 12.5 comes through without rounding.
            var nota = Newtonsoft.Json.JsonConvert.DeserializeObject<clsRes_Nota_Credito.Root_res_nota>(
                "{\"id\":\"nc-1\",\"number\":7,\"items\":[{\"code\":\"SKU1\",\"quantity\":\"1\",\"price\":100.0,\"discount\":{\"percentage\":12.5,\"value\":12.5},\"total\":87.5}],\"total\":87.5}");
            Assert.Equal(12.5m, nota.items[0].discount.percentage);
            Assert.Equal(12.5m, nota.items[0].discount.value);
        }
    }
}
