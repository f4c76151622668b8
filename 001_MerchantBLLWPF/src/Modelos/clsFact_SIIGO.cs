/*
 * Models the body of an invoice-creation request as nested classes of one container, with
 * Root_request at the top. Root_request links the document id, a customer with address, city,
 * phones and contacts, the currency, a seller, items with taxes, payments and global discounts.
 * FacturaConDatosInternos wraps a Root_request together with two order identifiers. The classes
 * hold data only, with no checks or defaults.
 */
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{
    public class clsFact_SIIGO
    {
        public clsFact_SIIGO()
        { }
        public class Document
        {
            public int id { get; set; }
        }
        public class Customer_request
        {
            public string person_type { get; set; }
            public string id_type { get; set; }
            public string identification { get; set; }
            public int branch_office { get; set; }
            public List<string> name { get; set; }
            public Address_request address { get; set; }
            public List<Phone_request> phones { get; set; }
            public List<Contact_request> contacts { get; set; }
        }

        public class Address_request
        {
            public string address { get; set; }
            public City_Request city { get; set; }
        }

        /// <summary>
        /// Country, state and city each come as a code and name pair, all strings, so leading zeros
        /// in codes are kept.
        /// </summary>
        public class City_Request
        {
            public string country_code { get; set; }
            public string country_name { get; set; }
            public string state_code { get; set; }
            public string state_name { get; set; }
            public string city_code { get; set; }
            public string city_name { get; set; }
        }

        public class Phone_request
        {
            public string indicative { get; set; }
            public string number { get; set; }
            public string extension { get; set; }
        }

        public class Contact_request
        {
            public string first_name { get; set; }
            public string last_name { get; set; }
            public string email { get; set; }
            public Phone_request phone { get; set; }
        }

        public class Currency_request
        {
            public string code { get; set; }
            public double exchange_rate { get; set; }
        }

        public class Stamp_request
        {
            /// <summary>
            /// send is a string here, while the credit-note model's stamp and mail use bool, so the
            /// two request types hold this flag differently.
            /// </summary>
            public string send { get; set; }
        }

        public class Mail_request
        {
            public string send { get; set; }
        }

        public class Item_request
        {
            public string code { get; set; }
            public string description { get; set; }
            /// <summary>
            /// quantity and discount are int, so fractional quantities cannot be held; price is
            /// double.
            /// </summary>
            public int quantity { get; set; }
            public double price { get; set; }
            public int discount { get; set; }
            public List<Taxis_request> taxes { get; set; }
            public Root root { get; set; }
        }

        public class Taxis_request
        {
            public int id { get; set; }
            public double amount { get; set; }
        }
        public class Payment_request
        {
            public int id { get; set; }
            public double value { get; set; }
            public string due_date { get; set; }
        }

        /// <summary>
        /// percentage and value are decimal, unlike the double amounts in items and payments, so
        /// arithmetic that mixes them needs an explicit conversion in C#.
        /// </summary>
        public class Globaldiscount
        {
            public int id { get; set; }
            public decimal percentage { get; set; }
            public decimal value { get; set; }
        }
        /// <summary>
        /// Has no properties, so an instance carries no data.
        /// </summary>
        public class AdditionalFields_request
        {
            
        }
        public class Root_request
        {
            public Document document { get; set; }
            public string date { get; set; }
            public Customer_request customer { get; set; }
            public Currency_request currency { get; set; }
            public int seller { get; set; }
            public Stamp_request stamp { get; set; }
            public Mail_request mail { get; set; }
            public string observations { get; set; }
            public List<Item_request> items { get; set; }
            public List<Payment_request> payments { get; set; }
            public List<Globaldiscount> globaldiscounts { get; set; }
            /// <summary>
            /// Additional_fields and additional_fields_fac are two separate properties, and only
            /// the second carries purchase-order and delivery-order fields.
            /// </summary>
            public AdditionalFields_request Additional_fields { get; set; }
            public clsFact_SIIGO.AdditionalFields_res additional_fields_fac { get; set; }
         }

        /// <summary>
        /// SaleOrderId and MeliOrderOid sit beside the invoice rather than inside Root_request, so
        /// they are not part of the invoice object itself.
        /// </summary>
        public class FacturaConDatosInternos
        {
            public string SaleOrderId { get; set; }
            public string MeliOrderOid { get; set; }
            public Root_request Factura { get; set; }
        }
        public class AdditionalFields_res
        {
            public PurchaseOrder purchase_order { get; set; }
            public DeliveryOrder delivery_order { get; set; }
        }

        public class DeliveryOrder
        {
            public string prefix { get; set; }
            public string number { get; set; }
            public string date { get; set; }
        }

        public class PurchaseOrder
        {
            public string prefix { get; set; }
            public string number { get; set; }
        }
    }
}
