using System;
using System.Text;
using MerchantBLLWPF.Modelos;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    /// <summary>mdlShopee against the Shopee stand-in (lib_shopee.py); endpoint, token and key come from m_configuration.</summary>
    public class ShopeeTests
    {
        public ShopeeTests()
        {
            TestDb.Config("ENDPOINT_SHOPEE_API", TestDb.Stub("lib_shopee"));
            TestDb.Config("SHOPEE_ACCESS_TOKEN", "shopee-token-01");
            TestDb.Config("SHOPEE_SECRET_KEY", "shpk-test-secret");
        }

        [Fact]
        public void CreatesTheShippingDocumentThenDownloadsTheLabel()
        {
            var shopee = new mdlShopee();
            // Before the document is created, Shopee answers an error body, which comes back as it is.
            string antes = Encoding.UTF8.GetString(Convert.FromBase64String(shopee.GetLabel("240501ABCD01", "MX24050100001", "8701")));
            Assert.Contains("shipping_document_should_print_first", antes);

            Assert.Contains("\"package_number\": \"OFG9001\"", shopee.CreateShipping("240501ABCD01", "MX24050100001"));
            var pdf = Convert.FromBase64String(shopee.GetLabel("240501ABCD01", "MX24050100001", "8701"));
            Assert.Contains("Guia: MX24050100001", PdfTests.Texto(pdf));
        }

        [Fact]
        public void AWrongKeyOrOrderStateIsRefused()
        {
            var shopee = new mdlShopee();
            // HTTP 403 for a bad signature: the caller gets null, not the error body as a label.
            TestDb.Config("SHOPEE_SECRET_KEY", "wrong");
            Assert.Null(shopee.CreateShipping("240501ABCD01", "MX24050100001"));
            Assert.Null(shopee.GetLabel("240501ABCD01", "MX24050100001", "8701"));
            TestDb.Config("SHOPEE_SECRET_KEY", "shpk-test-secret");
            Assert.Contains("order_status_error", shopee.CreateShipping("240501ABCD02", ""));
        }
    }
}
