/*
 * Holds one shipment-detail row as plain get/set properties with no logic; dates, cost and the kit
 * flag are kept as strings, so any parsing or formatting is left to the code that fills or reads
 * each row.
 */
namespace MerchantBLLWPF
{
    #region GridCargaInventario        
    public class gridDetalleEmbarque
    {
        /// <summary>
        /// The only bool field; it starts false on every new row until set.
        /// </summary>
        public bool chk { get; set; }
        public int id { get; set; }
        public string tracking_number { get; set; }
        public string carrier_name { get; set; }
        public string batch { get; set; }
        public string warehouse_name { get; set; }
        public string user_name { get; set; }
        public string date_created { get; set; }
        public string date_printed { get; set; }
        public string date_sync { get; set; }
        public string sale_order_id { get; set; }
        public string seller_sku { get; set; }
        public string codebar { get; set; }
        public string avg_cost { get; set; }
        public string is_kit { get; set; }
        public int quantity { get; set; }
        public string return_name { get; set; }
        public string customer_name { get; set; }
    }
    #endregion
}
