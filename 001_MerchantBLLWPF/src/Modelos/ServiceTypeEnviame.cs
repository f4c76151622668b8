/*
 * Enumerates service types, with underlying values 0 (Estandar) through 4 (Sameday).
 */
namespace MerchantBLLWPF.Modelos
{
    public enum ServiceTypeEnviame
    {
        Estandar,

        Logisticainversa,

        Express,

        Nextday,
        Sameday
    }
}
