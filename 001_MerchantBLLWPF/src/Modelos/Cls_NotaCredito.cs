/*
 * Describes the body for creating a credit note as nested classes of one container, with Root_Nota
 * at the top. Root_Nota holds the document type id, the referenced invoice as a string, a reason
 * code, and lists of retentions, items and payments. Stamp and mail each carry only a bool send
 * flag, and no class here checks its values.
 */
using System.Collections.Generic;
using static MerchantBLLWPF.Modelos.Cls_NotaCredito;

namespace MerchantBLLWPF.Modelos
{
    public class Cls_NotaCredito
    {
        public Cls_NotaCredito()
        { }

        public class Document_nota
        {
            public int id { get; set; }
        }

        public class Item_Nota
        {
            public string code { get; set; }
            public string description { get; set; }
            /// <summary>
            /// quantity and discount are int, so a fractional quantity or a discount such as 2.5
            /// cannot be held; only price is double.
            /// </summary>
            public int quantity { get; set; }
            public double price { get; set; }
            public int discount { get; set; }
            public List<Taxis_> taxes { get; set; }
            public Transport transport { get; set; }
        }

        public class Mail_nota
        {
            public bool send { get; set; }
        }

        public class Payment_nota
        {
            public int id { get; set; }
            public double value { get; set; }
            public string due_date { get; set; }
        }

        public class Retention_
        {
            public int id { get; set; }
        }

        public class Root_Nota
        {
            public Document_nota document { get; set; }
            public string number { get; set; }
            public string date { get; set; }
            /// <summary>
            /// invoice is a plain string here, while the response model in CLS_RESPONS_NC holds the
            /// invoice as an object with Id and Name.
            /// </summary>
            public string invoice { get; set; }
            public string cost_center { get; set; }
            public int reason { get; set; }
            public List<Retention_> retentions { get; set; }
            public string observations { get; set; }
            public Stamp_nota stamp { get; set; }
            public Mail_nota mail { get; set; }
            public List<Item_Nota> items { get; set; }
            public List<Payment_nota> payments { get; set; }
        }

        public class Stamp_nota
        {
            public bool send { get; set; }
        }

        public class Taxis_
        {
            public int id { get; set; }
        }

        /// <summary>
        /// Per-item shipping detail; file_number, transported_quantity and freight_value are int,
        /// and the remaining fields are strings.
        /// </summary>
        public class Transport
        {
            public int file_number { get; set; }
            public string shipment_number { get; set; }
            public int transported_quantity { get; set; }
            public string measurement_unit { get; set; }
            public int freight_value { get; set; }
            public string purchase_order { get; set; }
            public string service_type { get; set; }
        }

    }
}
