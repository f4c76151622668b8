/*
 * Pairs a stored value with its display text, holding one choice in a list.
 */
namespace MerchantBLLWPF.Modelos
{
    public class cmbReembolso
    {
        public string Valor { get; set; }
        public string Texto { get; set; }
    }
}
