namespace MerchantBLLWPF.COPPEL
{
    
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="RequestXMLCFDI", WrapperNamespace="urn:SERVERParametros", IsWrapped=true)]
    public class RequestXMLCFDIRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        public string USUARIO;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=1)]
        public string STATUS;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=2)]
        public string Order;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=3)]
        public string ListOrderItemsResponse;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=4)]
        public string AddendaDomicilioReceptor;
        
        public RequestXMLCFDIRequest()
        {
        }
        
        public RequestXMLCFDIRequest(string USUARIO, string STATUS, string Order, string ListOrderItemsResponse, string AddendaDomicilioReceptor)
        {
            this.USUARIO = USUARIO;
            this.STATUS = STATUS;
            this.Order = Order;
            this.ListOrderItemsResponse = ListOrderItemsResponse;
            this.AddendaDomicilioReceptor = AddendaDomicilioReceptor;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="CLIENTES", WrapperNamespace="urn:SERVERParametros", IsWrapped=true)]
    public class CLIENTESRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        public string FECHA1;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=1)]
        public string FECHA2;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=2)]
        public string TOKEN;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=3)]
        public string CODE;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=4)]
        public string MARKET;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=5)]
        public string RFC;
        
        public CLIENTESRequest()
        {
        }
        
        public CLIENTESRequest(string FECHA1, string FECHA2, string TOKEN, string CODE, string MARKET, string RFC)
        {
            this.FECHA1 = FECHA1;
            this.FECHA2 = FECHA2;
            this.TOKEN = TOKEN;
            this.CODE = CODE;
            this.MARKET = MARKET;
            this.RFC = RFC;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ORDENES", WrapperNamespace="urn:SERVERParametros", IsWrapped=true)]
    public class ORDENESRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        public string FECHA1;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=1)]
        public string FECHA2;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=2)]
        public string TOKEN;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=3)]
        public string RFC;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=4)]
        public string CODE;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=5)]
        public string MARKET;
        
        public ORDENESRequest()
        {
        }
        
        public ORDENESRequest(string FECHA1, string FECHA2, string TOKEN, string RFC, string CODE, string MARKET)
        {
            this.FECHA1 = FECHA1;
            this.FECHA2 = FECHA2;
            this.TOKEN = TOKEN;
            this.RFC = RFC;
            this.CODE = CODE;
            this.MARKET = MARKET;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="DESCARGACFDI", WrapperNamespace="urn:SERVERParametros", IsWrapped=true)]
    public class DESCARGACFDIRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        public string FECHA1;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=1)]
        public string FECHA2;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=2)]
        public string TOKEN;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=3)]
        public string RFC;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=4)]
        public string CODE;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=5)]
        public string tipocomprobante;
        
        public DESCARGACFDIRequest()
        {
        }
        
        public DESCARGACFDIRequest(string FECHA1, string FECHA2, string TOKEN, string RFC, string CODE, string tipocomprobante)
        {
            this.FECHA1 = FECHA1;
            this.FECHA2 = FECHA2;
            this.TOKEN = TOKEN;
            this.RFC = RFC;
            this.CODE = CODE;
            this.tipocomprobante = tipocomprobante;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="PRODUCTOS", WrapperNamespace="urn:SERVERParametros", IsWrapped=true)]
    public class PRODUCTOSRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        public string CodProducto;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=1)]
        public string NombreProducto;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=2)]
        public string ClaveProdServ;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=3)]
        public string Unidad;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=4)]
        public string CodProductoMarketPlace;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=5)]
        public string ClaveUnidad;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=6)]
        public string RFC;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=7)]
        public string valuename;
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=8)]
        public string sku;
        
        public PRODUCTOSRequest()
        {
        }
        
        public PRODUCTOSRequest(string CodProducto, string NombreProducto, string ClaveProdServ, string Unidad, string CodProductoMarketPlace, string ClaveUnidad, string RFC, string valuename, string sku)
        {
            this.CodProducto = CodProducto;
            this.NombreProducto = NombreProducto;
            this.ClaveProdServ = ClaveProdServ;
            this.Unidad = Unidad;
            this.CodProductoMarketPlace = CodProductoMarketPlace;
            this.ClaveUnidad = ClaveUnidad;
            this.RFC = RFC;
            this.valuename = valuename;
            this.sku = sku;
        }
    }
}
