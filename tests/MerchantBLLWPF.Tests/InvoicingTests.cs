/*
 * Calls the invoicing service through the generated SERVERParametrosPortTypeClient, which each
 * using block disposes after its calls. Every operation returns a JSON string, which the tests
 * parse with JArray or JObject. A call with a token the service does not accept still returns
 * JSON, holding an error field, rather than a fault.
 */
using Newtonsoft.Json.Linq;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    /// <summary>The invoicing WCF client (SERVERParametrosPortTypeClient, endpoint from the config) against lib_invoicing.py.</summary>
    public class InvoicingTests
    {
        [Fact]
        public void ListsCustomersAndFindsAnOrder()
        {
            using (var client = new SERVERParametrosPortTypeClient())
            {
                var clientes = JArray.Parse(client.CLIENTES("2024-03-01", "2024-03-31", "tok-facturacion-01", "", "ML", "AAA010101AAA"));
                Assert.Equal("ANA LOPEZ SALAS", (string)Assert.Single(clientes)["nombre"]);
                var orden = JObject.Parse(client.BUSCAORDEN("LP1000001"));
                Assert.Equal(2199.0, (double)orden["total"]);
                Assert.StartsWith("TCK-", client.Soporte("Factura", "LP1000001", "LP", "CDMX", "Ana", "ana@example.mx", "5550000000", "", "2024-05-11", "", "ana"));
            }
        }

        [Fact]
        public void AWrongTokenIsRefused()
        {
            using (var client = new SERVERParametrosPortTypeClient())
                Assert.Equal("TOKEN invalido", (string)JObject.Parse(client.ORDENES("2024-01-01", "2024-12-31", "otro", "AAA010101AAA", "", ""))["error"]);
        }
    }
}
