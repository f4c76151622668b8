/*
 * Describes the JSON shape of a credit note response as classes nested under clsRes_Nota_Credito,
 * with Root_res_nota as the object that holds the others. Deserialization fills them by matching
 * property names to JSON keys, and the classes have no behavior.
 */
using System;
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{
    /// <summary>
    /// Code outside this class names the nested types as clsRes_Nota_Credito.Root_res_nota and so
    /// on. That keeps them apart from same-named nested types such as Taxis and Stamp in
    /// clsRes_Siigo_Fact.
    /// </summary>
    public class clsRes_Nota_Credito
    {
        public class Currency
        {
            public string code { get; set; }
            public double exchange_rate { get; set; }
        }

        public class Customer
        {
            public string id { get; set; }
            public string identification { get; set; }
            public int branch_office { get; set; }
        }

        public class Discount
        {
            /// <summary>
            /// decimal, like Discount_res, so a fractional percentage or value such as 12.5 is read.
            /// </summary>
            public decimal percentage { get; set; }
            public decimal value { get; set; }
        }

        public class Document_nota1_res
        {
            public int id { get; set; }
        }

        public class Invoice
        {
            public string id { get; set; }
            public string name { get; set; }
        }

        public class Item
        {
            public string id { get; set; }
            public string code { get; set; }
            public string description { get; set; }
            /// <summary>
            /// quantity is text, while price and total are double, so any arithmetic on it needs a
            /// parse first.
            /// </summary>
            public string quantity { get; set; }
            public double price { get; set; }
            public Discount discount { get; set; }
            /// <summary>
            /// Inside this class, Taxis resolves to the nested clsRes_Nota_Credito.Taxis, whose
            /// value is double, and not to the decimal-valued one in clsRes_Siigo_Fact.
            /// </summary>
            public List<Taxis> taxes { get; set; }
            public double total { get; set; }
        }

        public class Mail
        {
            public string status { get; set; }
            public string observations { get; set; }
        }

        public class Metadata
        {
            
            /// <summary>
            /// created is parsed into a DateTime, whereas last_updated is kept as the raw string.
            /// </summary>
            public DateTime created { get; set; }
            public string last_updated { get; set; }
        }

        public class Payment
        {
            public int id { get; set; }
            public string name { get; set; }
            public double value { get; set; }
            public string due_date { get; set; }
        }

        public class Retention
        {
            public int id { get; set; }
            public string name { get; set; }
            public string type { get; set; }
            /// <summary>
            /// percentage is decimal but value is double, so the two cannot be combined without an
            /// explicit conversion.
            /// </summary>
            public decimal percentage { get; set; }
            public double value { get; set; }
        }

        public class Root_res_nota
        {
            public string id { get; set; }
            public Document_nota1_res document { get; set; }
            public int number { get; set; }
            public string name { get; set; }
            public string date { get; set; }
            public Invoice invoice { get; set; }
            public Customer customer { get; set; }
            public int cost_center { get; set; }
            public Currency currency { get; set; }
            public List<Retention> retentions { get; set; }
            public double total { get; set; }
            public int seller { get; set; }
            public string observations { get; set; }
            public Stamp stamp { get; set; }
            public Mail mail { get; set; }
            public List<Item> items { get; set; }
            public List<Payment> payments { get; set; }
            public Metadata metadata { get; set; }
        }

        public class Stamp
        {
            public string status { get; set; }
            /// <summary>
            /// This Stamp carries cude where the invoice Stamp in clsRes_Siigo_Fact carries cufe; a
            /// JSON key that matches neither property leaves it null.
            /// </summary>
            public string cude { get; set; }
            public string observations { get; set; }
            public string errors { get; set; }
        }

        public class Taxis
        {
            public int id { get; set; }
            public string name { get; set; }
            public string type { get; set; }
            public decimal percentage { get; set; }
            public double  value { get; set; }
        }
    }
}
