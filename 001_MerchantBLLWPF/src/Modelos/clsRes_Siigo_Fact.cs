/*
 * Describes the JSON shape of an invoice response as classes nested in clsRes_Siigo_Fact, with
 * Root_Resp holding the rest. Besides the invoice fields, Root_Resp can hold an ErrorResponse
 * under error and an InvoiceData under invoce, so one type receives either kind of body. The
 * classes hold data only and are filled by matching JSON keys to property names.
 */
using System;
using System.Collections.Generic;
using static MerchantBLLWPF.Modelos.clsRes_Siigo_Fact;

namespace MerchantBLLWPF.Modelos
{
    public class clsRes_Siigo_Fact
    {
        /// <summary>
        /// With no properties, any object under additional_fields deserializes to an empty
        /// instance, because Newtonsoft.Json by default ignores keys that have no matching member.
        /// </summary>
        public class AdditionalFields
        {
           
        }

        public class Currency_res
        {
            public string code { get; set; }
            public double exchange_rate { get; set; }
        }

        public class Customer_res
        {
            public string id { get; set; }
            public string identification { get; set; }
            public int branch_office { get; set; }
        }

        public class Discount_res
        {
            public decimal percentage { get; set; }
            public decimal value { get; set; }
        }

        public class Document_res
        {
            public int id { get; set; }
        }

        public class Globaldiscount_res
        {
            public int id { get; set; }
            public string name { get; set; }
            public decimal percentage { get; set; }
            public decimal value { get; set; }
        }

        public class Item_res
        {
            public string id { get; set; }
            public string code { get; set; }
            public string description { get; set; }
            /// <summary>
            /// Typed as object, so the quantity token is stored as given, number or string, unlike
            /// the string quantity in the credit note items.
            /// </summary>
            public object quantity { get; set; }
            public double price { get; set; }
            public Discount_res discount { get; set; }
            /// <summary>
            /// Taxis here is the nested clsRes_Siigo_Fact.Taxis, which has a decimal value.
            /// </summary>
            public List<Taxis> taxes { get; set; }
            public double total { get; set; }
        }

        public class Mail_res
        {
            public string status { get; set; }
            public string observations { get; set; }
        }

        public class Metadata_res
        {
            public DateTime created { get; set; }
            public string last_updated { get; set; }
        }

        public class Payment_res
        {
            public int id { get; set; }
            public string name { get; set; }
            /// <summary>
            /// This value is decimal, while the credit note Payment uses double for the same field.
            /// </summary>
            public decimal value { get; set; }
            public string due_date { get; set; }
        }

        public class Root_Resp
        {
            public string id { get; set; }
            public Document_res document { get; set; }
            public int number { get; set; }
            public string prefix { get; set; }
            public string name { get; set; }
            public string date { get; set; }
            public Customer_res customer { get; set; }
            public int cost_center { get; set; }
            public Currency_res currency { get; set; }
            /// <summary>
            /// total and balance are double even though payments and discounts in this class use
            /// decimal, so mixing them needs an explicit conversion.
            /// </summary>
            public double total { get; set; }
            public double balance { get; set; }
            public int seller { get; set; }
            public Stamp stamp { get; set; }
            public Mail_res mail { get; set; }
            public string observations { get; set; }
            public List<Item_res> items { get; set; }
            public List<Payment_res> payments { get; set; }
            public string public_url { get; set; }
            public List<Globaldiscount_res> globaldiscounts { get; set; }
            public AdditionalFields additional_fields { get; set; }
            public List<Phone_res> phones { get; set; }
            public Metadata_res metadata { get; set; }
            /// <summary>
            /// This stays null when the response has no error key; the same holds for invoce and
            /// any other missing member.
            /// </summary>
            public ErrorResponse error { get; set; }
            public InvoiceData invoce { get; set; }

        }

        public class Stamp
        {
            public string status { get; set; }
            public string cufe { get; set; }
            public string observations { get; set; }
            public string errors { get; set; }
        }

        public class Phone_res
        {
            public string indicative { get; set; }
            public string number { get; set; }
            public string extension { get; set; }
        }

        public class Taxis
        {
            public int id { get; set; }
            public string name { get; set; }
            public string type { get; set; }
            public decimal percentage { get; set; }
            public decimal value { get; set; }
        }


        public class InvoiceData
        {
            public string cufe { get; set; }
            public string number { get; set; }
        }

        /// <summary>
        /// The property names are PascalCase, yet Newtonsoft.Json still matches lowercase keys such
        /// as "message" to them, because its name matching falls back to a case-insensitive
        /// comparison.
        /// </summary>
        public class ErrorResponse
        {
            public string Error { get; set; }
            public string Message { get; set; }
            public string Details { get; set; }
            /// <summary>
            /// Status is int, so a missing key leaves it at 0.
            /// </summary>
            public int Status { get; set; }
            public List<ApiErrorDetail> Errors { get; set; }
        }

        public class ApiErrorDetail
        {
            public string Code { get; set; }
            public string Message { get; set; }
            public List<string> Params { get; set; }
            public string Detail { get; set; }
        }

    }
}
