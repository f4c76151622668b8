/*
 * Drives mdlMercadoLibre from the console through login, order, shipment, label and label re-lay,
 * and each answer gives the id for the next call. The string "0" counts as failure from Login,
 * GetLabelPDF and ManipulateMercadoEnviosPdf. Any failure writes to standard error and exits with
 * 1, and success exits with 0.
 */
using System;
using System.IO;
using MerchantBLLWPF.Modelos;
using MerchantBLLWPF.Properties;

namespace LibraryExample
{
    /// <summary>
    /// Reads a Mercado Libre order, its shipment and its label, and re-lays the label on a 10x20 cm page, as the
    /// back office does before printing. Usage: LibraryExample.exe [order id] (default 2000001234567890).
    /// </summary>
    internal static class Program
    {
        private static int Main(string[] args)
        {
            string orderId = args.Length > 0 ? args[0] : "2000001234567890";
            // An optional second argument, "1" by default, goes to both label calls and also names
            // the output file.
            string saleOrderId = args.Length > 1 ? args[1] : "1";
            var ml = new mdlMercadoLibre();
            if (ml.Login() == "0")
            {
                Console.Error.WriteLine("No Mercado Libre token: set MCO_ACCESS_TOKEN_COML in m_configuration.");
                return 1;
            }
            clsPedidoMercadoLibre order = ml.GetOrder(orderId);
            // An order without an id counts as unreadable too, and order?.status prints nothing
            // when order is null.
            if (order == null || order.id == null)
            {
                Console.Error.WriteLine("Order " + orderId + " could not be read (answer: " + order?.status + ").");
                return 1;
            }
            Console.WriteLine("Order {0}: {1}, shipment {2}", order.id, order.status, order.shipping.id);
            ClsShipmentMercadoLibre shipment = ml.GetShipmentInfo(Convert.ToInt64(order.shipping.id));
            Console.WriteLine("Shipment {0}: {1}, {2} {3}", shipment.Id, shipment.Status, shipment.TrackingMethod, shipment.TrackingNumber);

            string label = ml.GetLabelPDF(shipment.Id, saleOrderId);
            // Passing the "0" through when the fetch fails lets the one check below cover both a
            // failed fetch and a failed re-lay.
            string relaid = label == "0" ? "0" : ml.ManipulateMercadoEnviosPdf(label, saleOrderId);
            if (relaid == "0")
            {
                Console.Error.WriteLine("The label could not be fetched or re-laid (is the shipment ready to ship?).");
                return 1;
            }
            string file = Path.Combine(Settings.Default.ExportRoot, "guias", saleOrderId + ".pdf");
            // The size counted is that of the decoded Base64 answer, so an answer that is not
            // valid Base64 throws FormatException here.
            Console.WriteLine("Label re-laid on 10x20 cm: {0} ({1} bytes)", file, Convert.FromBase64String(relaid).Length);
            return 0;
        }
    }
}
