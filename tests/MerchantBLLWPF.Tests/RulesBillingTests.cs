/*
 * Tests clsRulesBilling against the database that db_conn names, using TestDb to set up rows and
 * read results back. ClienteFinal and Merma map a concept string to a client label. The Reglas*
 * methods copy rows matched by a caller-supplied SELECT from m_invoice_header or m_invoice_detail
 * into invoice_header or invoice_detail, then set verified on the source rows. Every database test
 * first empties the tables it checks, because all tests share one database.
 */
using System;
using MerchantBLLWPF.Modelos;
using MySqlConnector;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    public class RulesBillingTests
    {
        /// <summary>
        /// Each pair expects ClienteFinal and Merma to give the same label. The ML, WM and MZ cases
        /// differ only before the underscore, and a concept that matches no rule gets "N.I.".
        /// </summary>
        [Theory]
        [InlineData("702-1234567-1", "AMZ")]
        [InlineData("AJM-0001", "JM")]
        [InlineData("ZZ-69-2738-01", "CS")]
        [InlineData("PED-A-1-0001", "LV")]
        [InlineData("VTA EKT 00123", "EKT")]
        [InlineData("1234_1234567_9", "RSVM")]
        [InlineData("2147483648_1234567", "ML")]
        [InlineData("123456789012_1234567", "WM")]
        [InlineData("ABCDEFGHI_1234567", "MZ")]
        [InlineData("12345678_A", "CP")]
        [InlineData("sin regla_x", "N.I.")]
        public void ClienteFinalAndMermaLabelConcepts(string concepto, string cliente)
        {
            Assert.Equal(cliente, clsRulesBilling.ClienteFinal(concepto));
            Assert.Equal(cliente, clsRulesBilling.Merma(concepto));
        }

        [Fact]
        public void ShortOrUnsplitConceptsThrow()
        {
            // The two label methods fail differently on input they cannot split, so a caller must
            // be ready for either exception type.
            Assert.Throws<ArgumentOutOfRangeException>(() => clsRulesBilling.ClienteFinal("AB"));
            Assert.Throws<IndexOutOfRangeException>(() => clsRulesBilling.Merma("ABCDEFGHI"));
        }

        /// <summary>
        /// Every row is inserted with verified = 0, so the "WHERE verified = 0" selections pick it
        /// up, and UUID() gives each row its own uuid.
        /// </summary>
        private static long NuevaFactura(string concepto, string fecha)
        {
            TestDb.Exec("INSERT INTO m_invoice_header (concept, date_stamped, discount, document_type_id, invoice, rfc_client, sat_status, serie, subtotal, tax_16, total, uuid, uuid_relationship, verified) " +
                        "VALUES (@p0, @p1, 0, 1, 'F-1', 'XAXX010101000', 'Vigente', 'A', 100, 16, 116, UUID(), '', 0)", concepto, fecha);
            // MAX returns the id of the row just inserted only if nothing else inserts into the
            // table between the two statements.
            return Convert.ToInt64(TestDb.Scalar("SELECT MAX(m_invoice_header_id) FROM m_invoice_header"));
        }

        [Fact]
        public void ReglasClienteFinalCopiesMatchedRowsUnderTheirChannelAndMarksThemVerified()
        {
            // invoice_header is cleared as well, so the row count in the later asserts starts from
            // zero.
            TestDb.Exec("DELETE FROM m_invoice_header; DELETE FROM invoice_header");
            long amz = NuevaFactura("702-1234567-1234567", "2024-03-05 10:00:00");
            long ml = NuevaFactura("1234567890_1234567_1", "2024-03-06 11:00:00");
            long ninguna = NuevaFactura("NADA-0000", "2024-03-07 12:00:00");

            // The rule returns true when the whole selection has been processed.
            Assert.True(clsRulesBilling.ReglasClienteFinal("SELECT * FROM m_invoice_header WHERE verified = 0"));

            // The same rule puts the Amazon-style concept under series 4 and the underscore
            // concept under series 36.
            Assert.Equal(4, Convert.ToInt32(TestDb.Scalar("SELECT chanel_serie_id FROM invoice_header WHERE concept = '702-1234567-1234567'")));
            Assert.Equal(36, Convert.ToInt32(TestDb.Scalar("SELECT chanel_serie_id FROM invoice_header WHERE concept = '1234567890_1234567_1'")));
            // date_sale is copied from the header's date_stamped value.
            Assert.Equal(new DateTime(2024, 3, 5, 10, 0, 0), Convert.ToDateTime(TestDb.Scalar("SELECT date_sale FROM invoice_header WHERE concept = '702-1234567-1234567'")));
            // Only two rows are copied, because "NADA-0000" matches no rule. It also stays
            // unverified.
            Assert.Equal(2L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM invoice_header")));
            Assert.Equal(1, Convert.ToInt32(TestDb.Scalar("SELECT verified FROM m_invoice_header WHERE m_invoice_header_id = @p0", amz)));
            Assert.Equal(1, Convert.ToInt32(TestDb.Scalar("SELECT verified FROM m_invoice_header WHERE m_invoice_header_id = @p0", ml)));
            Assert.Equal(0, Convert.ToInt32(TestDb.Scalar("SELECT verified FROM m_invoice_header WHERE m_invoice_header_id = @p0", ninguna)));
        }

        [Fact]
        public void ReglasPlataformaStopsAtTheFirstBadRow()
        {
            TestDb.Exec("DELETE FROM m_invoice_header; DELETE FROM invoice_header");
            NuevaFactura("PLAT-1", "2024-01-01 00:00:00");
            // The query gives date_stamped as text: the cast to MySqlDateTime fails and the batch stops with false.
            Assert.False(clsRulesBilling.ReglasPlataforma("SELECT m_invoice_header_id, 'x' AS date_stamped FROM m_invoice_header", "7"));
            // With the full row selected, the same header is copied under the channel passed as
            // the second argument, "7" becoming series 7.
            Assert.True(clsRulesBilling.ReglasPlataforma("SELECT * FROM m_invoice_header", "7"));
            Assert.Equal(7, Convert.ToInt32(TestDb.Scalar("SELECT chanel_serie_id FROM invoice_header WHERE concept = 'PLAT-1'")));
        }

        [Fact]
        public void ReglaDetailGeneralCopiesDetailRows()
        {
            TestDb.Exec("DELETE FROM m_invoice_detail; DELETE FROM invoice_detail");
            TestDb.Exec("INSERT INTO m_invoice_detail (amount, code_supplier_service, date_document, description, discount, invoice_id, numberid, price_unitary, quantity, reference_order_number, sale_order_id, subtotal, total_price_tax_inc, unit, verified) " +
                        "VALUES (200, '01010101', '2024-02-02', 'Silla', 0, 55, 'SKU-1', 100, 2, 'REF-9', 900, 200, 232, 'H87', 0)");
            // The selection has to supply an ES_ENVIO column alongside the detail columns. Here it
            // is 0 for every row.
            Assert.True(clsRulesBilling.ReglaDetailGeneral("SELECT d.*, 0 AS ES_ENVIO FROM m_invoice_detail d WHERE verified = 0"));
            Assert.Equal("Silla", TestDb.Scalar("SELECT description FROM invoice_detail WHERE invoice_id = 55"));
            // amount_tax takes total_price_tax_inc, which is 200 plus 16 percent, so 232.
            Assert.Equal(232m, Convert.ToDecimal(TestDb.Scalar("SELECT amount_tax FROM invoice_detail WHERE invoice_id = 55")));
            Assert.Equal(1, Convert.ToInt32(TestDb.Scalar("SELECT verified FROM m_invoice_detail")));
            // ReglaDetailGeneralInsert reports a failing statement as false instead of throwing.
            Assert.False(clsRulesBilling.ReglaDetailGeneralInsert("INSERT INTO no_such_table VALUES (1)"));
        }

        [Fact]
        public void ReglasMermaTakesTheNextChannelSeries()
        {
            TestDb.Exec("DELETE FROM m_invoice_header; DELETE FROM invoice_header");
            NuevaFactura("702-7654321-7654321", "2024-03-05 10:00:00");
            Assert.True(clsRulesBilling.ReglasMerma("SELECT * FROM m_invoice_header WHERE verified = 0"));
            // For the same kind of concept, ReglasMerma gives series 5 where ReglasClienteFinal
            // gave 4.
            Assert.Equal(5, Convert.ToInt32(TestDb.Scalar("SELECT chanel_serie_id FROM invoice_header WHERE concept = '702-7654321-7654321'")));
        }

        [Fact]
        public void ReglaDetailGeneralTransCopiesAllRowsOrNone()
        {
            TestDb.Exec("DELETE FROM m_invoice_detail; DELETE FROM invoice_detail");
            TestDb.Exec("INSERT INTO m_invoice_detail (amount, code_supplier_service, date_document, description, invoice_id, numberid, price_unitary, quantity, reference_order_number, sale_order_id, subtotal, total_price_tax_inc, unit, verified) " +
                        "VALUES (100, '01010101', '2024-02-02', 'Mesa', 56, 'SKU-2', 100, 1, 'REF-10', 901, 100, 116, 'H87', 0), (50, '01010101', NULL, 'Vaso', 57, 'SKU-3', 50, 1, 'REF-10', 901, 50, 58, 'H87', 0)");
            // ORDER BY makes the good row (56) go first. The failure on row 57 therefore has an
            // already-copied row to undo.
            const string consulta = "SELECT d.*, 0 AS ES_ENVIO FROM m_invoice_detail d WHERE verified = 0 ORDER BY invoice_id";
            // The second row has no date: the first row's copy is undone too.
            Assert.False(clsRulesBilling.ReglaDetailGeneral_Trans(consulta));
            Assert.Equal(0L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM invoice_detail")));
            Assert.Equal(0L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM m_invoice_detail WHERE verified = 1")));
            // Once the dateless row is removed, a rerun of the same selection commits the
            // remaining row.
            TestDb.Exec("DELETE FROM m_invoice_detail WHERE invoice_id = 57");
            Assert.True(clsRulesBilling.ReglaDetailGeneral_Trans(consulta));
            Assert.Equal("Mesa", TestDb.Scalar("SELECT description FROM invoice_detail WHERE invoice_id = 56"));
            // Only the committed row is marked verified.
            Assert.Equal(1L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM m_invoice_detail WHERE verified = 1")));
            // A query that fails reaches the caller, not an empty copy committed as a success.
            Assert.Throws<MySqlException>(() => clsRulesBilling.ReglaDetailGeneral_Trans("SELECT * FROM no_such_table"));
        }
    }
}
