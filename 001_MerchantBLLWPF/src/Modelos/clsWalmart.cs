/*
 * Holds an access-token response: the token, its type and expires_in.
 */
using System;

namespace MerchantBLLWPF.Modelos
{
    public class clsWalmart
    {
        public String access_token { get; set; }
        public String token_type { get; set; }
        public int expires_in { get; set; }
    }
}
