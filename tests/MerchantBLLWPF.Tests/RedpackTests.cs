/*
 * Checks clsMultiRedpack's token request and multi-parcel label creation against the addresses it
 * reads from m_configuration. The constructor points those addresses at TestDb.Stub paths and
 * blanks the stored tokens before each test, since a valid token request stores new ones there.
 * The label test seeds a folio, warehouse, order and product, gets a token, and then reads the
 * labels out of the parsed JSON answer; later calls check that a spent folio and a bad token both
 * give null.
 */
using System;
using System.Linq;
using MerchantBLLWPF.Modelos;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    /// <summary>clsMultiRedpack against the Redpack stand-in (lib_redpack.py); its addresses come from m_configuration.</summary>
    public class RedpackTests
    {
        /// <summary>
        /// xUnit builds a new instance for each test, so this setup runs before every test, and
        /// each starts with empty token rows.
        /// </summary>
        public RedpackTests()
        {
            TestDb.Config("ACCES-TOKEN-URL-REDPACK", TestDb.Stub("lib_redpack/oauth/token"));
            TestDb.Config("ENPOINT-GETLABE-REDPACK", TestDb.Stub("lib_redpack/guias"));
            TestDb.Config("ACCESSTOKE-REDPACK", "");
            TestDb.Config("TOKEN-REFRESH-REDPACK", "");
            TestDb.Config("RedPack_Cliente", "C-10045");
        }

        [Fact]
        public void GetsATokenAndStoresIt()
        {
            var rp = new clsMultiRedpack();
            // The arguments after the credentials are the reference and order id used in the log.
            var token = rp._Redpack_GetAccessToken("merchant.api", "Redpack#2024", "REF-8401", "8401");
            // The access token issued for these credentials has 32 characters.
            Assert.Equal(32, token.AccessToken.Length);
            Assert.Equal(token.AccessToken, TestDb.Scalar("SELECT value FROM m_configuration WHERE name = 'ACCESSTOKE-REDPACK'"));
            Assert.Equal(token.RefreshToken, TestDb.Scalar("SELECT value FROM m_configuration WHERE name = 'TOKEN-REFRESH-REDPACK'"));
            // The tokens are masked in the log.
            Assert.DoesNotContain(token.AccessToken, (string)TestDb.Scalar("SELECT response_str FROM pcg_request WHERE sale_order_id = '8401' ORDER BY date_created DESC LIMIT 1"));
        }

        [Fact]
        public void ARefusedPasswordGivesNoTokenAndLeavesNoneStored()
        {
            var rp = new clsMultiRedpack();
            var token = rp._Redpack_GetAccessToken("merchant.api", "wrong", "REF-8402", "8402");
            // A refused password yields a token object whose AccessToken is null, not a null
            // object.
            Assert.Null(token.AccessToken);
            // The stored token stays the empty value the constructor wrote.
            Assert.Equal("", TestDb.Scalar("SELECT value FROM m_configuration WHERE name = 'ACCESSTOKE-REDPACK'"));
        }

        [Fact]
        public void CreatesAMultiParcelLabel()
        {
            // All folios of carrier 6 are removed so the single one inserted below is the one
            // used.
            TestDb.Exec("DELETE FROM sale_order_folio WHERE carrier_id = 6; DELETE FROM sale_order_header WHERE sale_order_id = 8403; DELETE FROM sale_order_detail WHERE sale_order_id = 8403; DELETE FROM warehouse WHERE warehouse_id = 84; DELETE FROM product WHERE product_id = 8403");
            TestDb.Exec("INSERT INTO sale_order_folio (folio, estatus, carrier_id) VALUES ('RP-000981', 1, 6)");
            TestDb.Exec("INSERT INTO warehouse (warehouse_id, company, country, contact_email, contact_name, contact_phone, state, address_1, address_2, zipcode) " +
                        "VALUES (84, 'Comercializadora', 'Mexico', 'almacen@example.mx', 'Almacen Norte', '8180000000', 'Nuevo Leon', 'Av. Industria 1', 'Apodaca', '66600')");
            TestDb.Exec("INSERT INTO sale_order_header (sale_order_id, shipping_recipient, shipping_address1, shipping_address2, shipping_city, shipping_state, shipping_zipcode, shipping_neighborhood, shipping_phone, comments, reference_order_number) " +
                        "VALUES (8403, 'Ana \"La\" Lopez', 'Juarez 100', '12', 'CDMX', 'CDMX', '06000', 'Centro', '5550000000', 'Tocar\\ntimbre', 'REF-8403')");
            TestDb.Exec("INSERT INTO sale_order_detail (sale_order_id, product_id, quantity) VALUES (8403, 8403, 2)");
            // The order line has quantity 2, matching the two parcels asked for below.
            TestDb.Exec("INSERT INTO product (product_id, product_name, weight, height, width, length, seller_sku, is_kit) VALUES (8403, 'Silla', 3.4, 40, 30, 50, 'SILLA-01', 0)");

            var rp = new clsMultiRedpack();
            var token = rp._Redpack_GetAccessToken("merchant.api", "Redpack#2024", "REF-8403", "8403");
            // The arguments are the order id, the token, warehouse "84", the parcel count 2 and
            // the order id used in the log.
            var guia = rp._MultiPack_Redpack("8403", token.AccessToken, "84", 2, "8403");
            Assert.Equal("DOCUMENTADA", (string)guia.Datos["status"]);
            Assert.Equal(2, guia.Datos["parcels"].Children().Count());
            // The second parcel's label, decoded from base64, must read "Pieza 2 de 2".
            var etiqueta = Convert.FromBase64String((string)guia.Datos["parcels"][1]["label"]);
            Assert.Contains("Pieza 2 de 2", PdfTests.Texto(etiqueta));
            Assert.Contains("Ana \"La\" Lopez", PdfTests.Texto(etiqueta));

            // A folio is used once; a wrong token is refused: both give null.
            Assert.Null(rp._MultiPack_Redpack("8403", token.AccessToken, "84", 1, "8403"));
            // A new folio value is set so the wrong-token call does not repeat the folio just
            // used.
            TestDb.Exec("UPDATE sale_order_folio SET folio = 'RP-000982' WHERE carrier_id = 6");
            Assert.Null(rp._MultiPack_Redpack("8403", "not-a-token", "84", 1, "8403"));
        }
    }
}
