/*
 * Holds a credit-note record as nested classes of one container, with NotaCredito at the root and
 * each of its object or list properties pointing to another class here. The chain runs from the
 * referenced invoice and customer down to line items, payments and status blocks. The types hold
 * data only, with public setters and no checks, so any property may be null or zero unless
 * whatever fills it sets it.
 */
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{
    public class CLS_RESPONS_NC
    {
        public CLS_RESPONS_NC()
        { }
        public class NotaCredito
        {
            public string Id { get; set; }
            /// <summary>
            /// Document carries only a numeric Id, not any further fields.
            /// </summary>
            public Documento Document { get; set; }
            public int Number { get; set; }
            public string Name { get; set; }
            /// <summary>
            /// Date stays a string, as do DatosFactura.Date and Metadata.Created, so no parsing or
            /// time-zone handling happens here and any format check falls to the caller.
            /// </summary>
            public string Date { get; set; }
            public Factura Invoice { get; set; }
            /// <summary>
            /// Invoice (Id and Name) and Invoice_Data (Cufe, number, date, prefix) are separate
            /// objects, and neither is derived from the other.
            /// </summary>
            public DatosFactura Invoice_Data { get; set; }
            public int Reason { get; set; }
            public Cliente Customer { get; set; }
            public int Seller { get; set; }
            /// <summary>
            /// Total and the amounts in Item and Pago are double, so sums can carry binary
            /// rounding, e.g. 0.1 + 0.2 gives 0.30000000000000004.
            /// </summary>
            public double Total { get; set; }
            public string Observations { get; set; }
            public List<Item> Items { get; set; }
            public List<Pago> Payments { get; set; }
            public Estampilla Stamp { get; set; }
            public Correo Mail { get; set; }
            public Metadata Metadata { get; set; }
        }

        public class Documento
        {
            public int Id { get; set; }
        }

        public class Factura
        {
            public string Id { get; set; }
            public string Name { get; set; }
        }

        public class DatosFactura
        {
            public string Cufe { get; set; }
            public int Number { get; set; }
            public string Date { get; set; }
            public string Prefix { get; set; }
        }

        public class Cliente
        {
            public string Id { get; set; }
            public string Identification { get; set; }
            public int Branch_Office { get; set; }
        }

        public class Item
        {
            public string Id { get; set; }
            public string Code { get; set; }
            public double Quantity { get; set; }
            public double Price { get; set; }
            public string Description { get; set; }
            public double Total { get; set; }
        }

        public class Pago
        {
            public int Id { get; set; }
            public string Name { get; set; }
            public double Value { get; set; }
        }

        public class Estampilla
        {
            public string Status { get; set; }
        }

        public class Correo
        {
            public string Status { get; set; }
            public string Observations { get; set; }
        }

        public class Metadata
        {
            public string Created { get; set; }
        }
    }
}
