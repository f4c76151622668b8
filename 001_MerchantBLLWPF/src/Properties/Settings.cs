using System.Configuration;

namespace MerchantBLLWPF.Properties
{
    /// <summary>
    /// The library's settings. Each one is read from the caller's app.config appSettings under the
    /// same name; where the key is absent the value below (the address the code was written for)
    /// stands. Hosts already kept in m_configuration are read there, not here.
    /// </summary>
    public sealed class Settings
    {
        private static readonly Settings defaultInstance = new Settings();

        public static Settings Default
        {
            get { return defaultInstance; }
        }

        private static string Read(string name, string defaultValue)
        {
            string value = ConfigurationManager.AppSettings[name];
            return string.IsNullOrEmpty(value) ? defaultValue : value;
        }

        /// <summary>Redpack SOAP service (wsRedPack.RedpackWS).</summary>
        public string MerchantBLLWPF_wsRedPack_RedpackWS
        {
            get { return Read("MerchantBLLWPF_wsRedPack_RedpackWS", "http://ws.redpack.com.mx/RedpackAPI_WS/services/RedpackWS"); }
        }

        /// <summary>FedEx rate SOAP service (wsFedexRate.RateService).</summary>
        public string FedexRateServiceUrl
        {
            get { return Read("FedexRateServiceUrl", "https://ws.fedex.com:443/web-services/rate"); }
        }

        /// <summary>FedEx ship SOAP service (wsFedexShip.ShipService).</summary>
        public string FedexShipServiceUrl
        {
            get { return Read("FedexShipServiceUrl", "https://ws.fedex.com:443/web-services/ship"); }
        }

        /// <summary>FedEx Carta Porte REST endpoint (clsFedex.CreaCartaPorte*).</summary>
        public string FedexCartaPorteUrl
        {
            get { return Read("FedexCartaPorteUrl", "https://ws.fedex.com/LAC/ServicesAPI/mx/cartaporte/customers"); }
        }

        /// <summary>Mercado Libre API root (mdlMercadoLibre).</summary>
        public string MercadoLibreApiUrl
        {
            get { return Read("MercadoLibreApiUrl", "https://api.mercadolibre.com"); }
        }

        /// <summary>Liverpool Mirakl API root (mdlLiverpool).</summary>
        public string LiverpoolApiUrl
        {
            get { return Read("LiverpoolApiUrl", "https://liverpool-prod.mirakl.net"); }
        }

        /// <summary>Coppel Mirakl API root (mdlLiverpool).</summary>
        public string CoppelApiUrl
        {
            get { return Read("CoppelApiUrl", "https://coppel.mirakl.net"); }
        }

        /// <summary>ClaroShop seller API root (mdlClaro).</summary>
        public string ClaroShopApiUrl
        {
            get { return Read("ClaroShopApiUrl", "https://selfservice.claroshop.com"); }
        }

        /// <summary>Linio seller center API root (mdlLinio, mdlLinio2).</summary>
        public string LinioApiUrl
        {
            get { return Read("LinioApiUrl", "https://sellercenter-api.linio.com.co"); }
        }

        /// <summary>Point-of-sale self-invoicing endpoint (clsAutoFactura).</summary>
        public string AutoFacturaUrl
        {
            get { return Read("AutoFacturaUrl", "https://pdv.example/modules/PDV/api_pdv/pdv/sales/"); }
        }

        /// <summary>Folder that takes labels, images and error logs (C:\MerchantExportCOL on the original machines).</summary>
        public string ExportRoot
        {
            get { return Read("ExportRoot", "C:\\MerchantExportCOL"); }
        }
    }
}
