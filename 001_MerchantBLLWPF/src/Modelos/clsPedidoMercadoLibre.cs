namespace MerchantBLLWPF.Modelos
{
    /// <summary>
    /// A Mercado Libre order as GET /orders/{id} returns it (the members mdlMercadoLibre reads).
    /// id is nullable: an error body deserializes with no id.
    /// </summary>
    public class clsPedidoMercadoLibre
    {
        public long? id { get; set; }
        public string status { get; set; }
        public Shipping shipping { get; set; }
    }
}
