using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Web.Services;
using System.Web.Services.Description;
using System.Web.Services.Protocols;
using System.Xml.Schema;
using System.Xml.Serialization;
using System.ServiceModel;
using System.ServiceModel.Channels;
using System.Threading.Tasks;
using System.ServiceModel.Description;

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
[System.Diagnostics.DebuggerStepThroughAttribute()]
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
    
    public RequestXMLCFDIRequest() {
    }
    
    public RequestXMLCFDIRequest(string USUARIO, string STATUS, string Order, string ListOrderItemsResponse, string AddendaDomicilioReceptor) {
        this.USUARIO = USUARIO;
        this.STATUS = STATUS;
        this.Order = Order;
        this.ListOrderItemsResponse = ListOrderItemsResponse;
        this.AddendaDomicilioReceptor = AddendaDomicilioReceptor;
    }
}

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
[System.Diagnostics.DebuggerStepThroughAttribute()]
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
    
    public CLIENTESRequest() {
    }
    
    public CLIENTESRequest(string FECHA1, string FECHA2, string TOKEN, string CODE, string MARKET, string RFC) {
        this.FECHA1 = FECHA1;
        this.FECHA2 = FECHA2;
        this.TOKEN = TOKEN;
        this.CODE = CODE;
        this.MARKET = MARKET;
        this.RFC = RFC;
    }
}

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
[System.Diagnostics.DebuggerStepThroughAttribute()]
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
    
    public ORDENESRequest() {
    }
    
    public ORDENESRequest(string FECHA1, string FECHA2, string TOKEN, string RFC, string CODE, string MARKET) {
        this.FECHA1 = FECHA1;
        this.FECHA2 = FECHA2;
        this.TOKEN = TOKEN;
        this.RFC = RFC;
        this.CODE = CODE;
        this.MARKET = MARKET;
    }
}

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
[System.Diagnostics.DebuggerStepThroughAttribute()]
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
    
    public DESCARGACFDIRequest() {
    }
    
    public DESCARGACFDIRequest(string FECHA1, string FECHA2, string TOKEN, string RFC, string CODE, string tipocomprobante) {
        this.FECHA1 = FECHA1;
        this.FECHA2 = FECHA2;
        this.TOKEN = TOKEN;
        this.RFC = RFC;
        this.CODE = CODE;
        this.tipocomprobante = tipocomprobante;
    }
}

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
[System.Diagnostics.DebuggerStepThroughAttribute()]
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
    
    public PRODUCTOSRequest() {
    }
    
    public PRODUCTOSRequest(string CodProducto, string NombreProducto, string ClaveProdServ, string Unidad, string CodProductoMarketPlace, string ClaveUnidad, string RFC, string valuename, string sku) {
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

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
[System.ServiceModel.MessageContractAttribute(WrapperName="BUSCATODASORDENES", WrapperNamespace="urn:SERVERParametros", IsWrapped=true)]
public class BUSCATODASORDENESRequest
{
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
    public string CodProductoMarketPlace;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=1)]
    public string identificador;
    
    public BUSCATODASORDENESRequest() {
    }
    
    public BUSCATODASORDENESRequest(string CodProductoMarketPlace, string identificador) {
        this.CodProductoMarketPlace = CodProductoMarketPlace;
        this.identificador = identificador;
    }
}

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
[System.ServiceModel.MessageContractAttribute(WrapperName="BUSCAORDEN", WrapperNamespace="urn:SERVERParametros", IsWrapped=true)]
public class BUSCAORDENRequest
{
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
    public string CodProductoMarketPlace;
    
    public BUSCAORDENRequest() {
    }
    
    public BUSCAORDENRequest(string CodProductoMarketPlace) {
        this.CodProductoMarketPlace = CodProductoMarketPlace;
    }
}

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
[System.ServiceModel.MessageContractAttribute(WrapperName="SendRequestXML", WrapperNamespace="urn:SERVERParametros", IsWrapped=true)]
public class SendRequestXMLRequest
{
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
    public string Request;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=1)]
    public string STATUS;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=2)]
    public string SalesChannel;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=3)]
    public string PurchaseDate;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=4)]
    public string SellerOrderId;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=5)]
    public string Partner;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=6)]
    public string Mat;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=7)]
    public string CU;
    
    public SendRequestXMLRequest() {
    }
    
    public SendRequestXMLRequest(string Request, string STATUS, string SalesChannel, string PurchaseDate, string SellerOrderId, string Partner, string Mat, string CU) {
        this.Request = Request;
        this.STATUS = STATUS;
        this.SalesChannel = SalesChannel;
        this.PurchaseDate = PurchaseDate;
        this.SellerOrderId = SellerOrderId;
        this.Partner = Partner;
        this.Mat = Mat;
        this.CU = CU;
    }
}

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
[System.ServiceModel.MessageContractAttribute(WrapperName="Leads", WrapperNamespace="urn:SERVERParametros", IsWrapped=true)]
public class LeadsRequest
{
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
    public string InteresadoEn;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=1)]
    public string RazonInteres;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=2)]
    public string Explicainteres;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=3)]
    public string Estado;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=4)]
    public string Nombre;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=5)]
    public string Correo;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=6)]
    public string Telefono;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=7)]
    public string Infoextra;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=8)]
    public string Fecha;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=9)]
    public string Elicitador;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=10)]
    public string Usuario;
    
    public LeadsRequest() {
    }
    
    public LeadsRequest(string InteresadoEn, string RazonInteres, string Explicainteres, string Estado, string Nombre, string Correo, string Telefono, string Infoextra, string Fecha, string Elicitador, string Usuario) {
        this.InteresadoEn = InteresadoEn;
        this.RazonInteres = RazonInteres;
        this.Explicainteres = Explicainteres;
        this.Estado = Estado;
        this.Nombre = Nombre;
        this.Correo = Correo;
        this.Telefono = Telefono;
        this.Infoextra = Infoextra;
        this.Fecha = Fecha;
        this.Elicitador = Elicitador;
        this.Usuario = Usuario;
    }
}

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
[System.ServiceModel.MessageContractAttribute(WrapperName="Soporte", WrapperNamespace="urn:SERVERParametros", IsWrapped=true)]
public class SoporteRequest
{
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
    public string TipoReporte;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=1)]
    public string Orden;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=2)]
    public string SitioOrden;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=3)]
    public string Estado;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=4)]
    public string Nombre;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=5)]
    public string Correo;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=6)]
    public string Telefono;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=7)]
    public string Observaciones;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=8)]
    public string Fecha;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=9)]
    public string Elicitador;
    
    [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=10)]
    public string Usuario;
    
    public SoporteRequest() {
    }
    
    public SoporteRequest(string TipoReporte, string Orden, string SitioOrden, string Estado, string Nombre, string Correo, string Telefono, string Observaciones, string Fecha, string Elicitador, string Usuario) {
        this.TipoReporte = TipoReporte;
        this.Orden = Orden;
        this.SitioOrden = SitioOrden;
        this.Estado = Estado;
        this.Nombre = Nombre;
        this.Correo = Correo;
        this.Telefono = Telefono;
        this.Observaciones = Observaciones;
        this.Fecha = Fecha;
        this.Elicitador = Elicitador;
        this.Usuario = Usuario;
    }
}

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
[System.ServiceModel.ServiceContractAttribute(Namespace="urn:SERVERParametros")]
public interface SERVERParametrosPortType
{
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#RequestXMLCFDI", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute()]
    RequestXMLCFDIResponse RequestXMLCFDI(RequestXMLCFDIRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#RequestXMLCFDI", ReplyAction="*")]
    System.Threading.Tasks.Task<RequestXMLCFDIResponse> RequestXMLCFDIAsync(RequestXMLCFDIRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#CLIENTES", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute()]
    CLIENTESResponse CLIENTES(CLIENTESRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#CLIENTES", ReplyAction="*")]
    System.Threading.Tasks.Task<CLIENTESResponse> CLIENTESAsync(CLIENTESRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#ORDENES", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute()]
    ORDENESResponse ORDENES(ORDENESRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#ORDENES", ReplyAction="*")]
    System.Threading.Tasks.Task<ORDENESResponse> ORDENESAsync(ORDENESRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#DESCARGACFDI", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute()]
    DESCARGACFDIResponse DESCARGACFDI(DESCARGACFDIRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#DESCARGACFDI", ReplyAction="*")]
    System.Threading.Tasks.Task<DESCARGACFDIResponse> DESCARGACFDIAsync(DESCARGACFDIRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#PRODUCTOS", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute()]
    PRODUCTOSResponse PRODUCTOS(PRODUCTOSRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#PRODUCTOS", ReplyAction="*")]
    System.Threading.Tasks.Task<PRODUCTOSResponse> PRODUCTOSAsync(PRODUCTOSRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#BUSCATODASORDENES", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute()]
    BUSCATODASORDENESResponse BUSCATODASORDENES(BUSCATODASORDENESRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#BUSCATODASORDENES", ReplyAction="*")]
    System.Threading.Tasks.Task<BUSCATODASORDENESResponse> BUSCATODASORDENESAsync(BUSCATODASORDENESRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#BUSCAORDEN", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute()]
    BUSCAORDENResponse BUSCAORDEN(BUSCAORDENRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#BUSCAORDEN", ReplyAction="*")]
    System.Threading.Tasks.Task<BUSCAORDENResponse> BUSCAORDENAsync(BUSCAORDENRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#SendRequestXML", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute()]
    SendRequestXMLResponse SendRequestXML(SendRequestXMLRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#SendRequestXML", ReplyAction="*")]
    System.Threading.Tasks.Task<SendRequestXMLResponse> SendRequestXMLAsync(SendRequestXMLRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#Leads", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute()]
    LeadsResponse Leads(LeadsRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#Leads", ReplyAction="*")]
    System.Threading.Tasks.Task<LeadsResponse> LeadsAsync(LeadsRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#Soporte", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute()]
    SoporteResponse Soporte(SoporteRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="urn:SERVERParametros#Soporte", ReplyAction="*")]
    System.Threading.Tasks.Task<SoporteResponse> SoporteAsync(SoporteRequest request);
}

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
public interface SERVERParametrosPortTypeChannel : SERVERParametrosPortType, System.ServiceModel.IClientChannel
{
}

[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
public class SERVERParametrosPortTypeClient : System.ServiceModel.ClientBase<SERVERParametrosPortType>, SERVERParametrosPortType
{
    
    public SERVERParametrosPortTypeClient() {
    }
    
    public SERVERParametrosPortTypeClient(string endpointConfigurationName) : 
            base(endpointConfigurationName) {
    }
    
    public SERVERParametrosPortTypeClient(string endpointConfigurationName, string remoteAddress) : 
            base(endpointConfigurationName, remoteAddress) {
    }
    
    public SERVERParametrosPortTypeClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
            base(endpointConfigurationName, remoteAddress) {
    }
    
    public SERVERParametrosPortTypeClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
            base(binding, remoteAddress) {
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    RequestXMLCFDIResponse SERVERParametrosPortType.RequestXMLCFDI(RequestXMLCFDIRequest request) {
        return base.Channel.RequestXMLCFDI(request);
    }
    
    public string RequestXMLCFDI(string USUARIO, string STATUS, string Order, string ListOrderItemsResponse, string AddendaDomicilioReceptor) {
        RequestXMLCFDIRequest inValue = new RequestXMLCFDIRequest();
        inValue.USUARIO = USUARIO;
        inValue.STATUS = STATUS;
        inValue.Order = Order;
        inValue.ListOrderItemsResponse = ListOrderItemsResponse;
        inValue.AddendaDomicilioReceptor = AddendaDomicilioReceptor;
        RequestXMLCFDIResponse retVal = ((SERVERParametrosPortType)(this)).RequestXMLCFDI(inValue);
        return retVal.@return;
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    System.Threading.Tasks.Task<RequestXMLCFDIResponse> SERVERParametrosPortType.RequestXMLCFDIAsync(RequestXMLCFDIRequest request) {
        return base.Channel.RequestXMLCFDIAsync(request);
    }
    
    public System.Threading.Tasks.Task<RequestXMLCFDIResponse> RequestXMLCFDIAsync(string USUARIO, string STATUS, string Order, string ListOrderItemsResponse, string AddendaDomicilioReceptor) {
        RequestXMLCFDIRequest inValue = new RequestXMLCFDIRequest();
        inValue.USUARIO = USUARIO;
        inValue.STATUS = STATUS;
        inValue.Order = Order;
        inValue.ListOrderItemsResponse = ListOrderItemsResponse;
        inValue.AddendaDomicilioReceptor = AddendaDomicilioReceptor;
        return ((SERVERParametrosPortType)(this)).RequestXMLCFDIAsync(inValue);
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    CLIENTESResponse SERVERParametrosPortType.CLIENTES(CLIENTESRequest request) {
        return base.Channel.CLIENTES(request);
    }
    
    public string CLIENTES(string FECHA1, string FECHA2, string TOKEN, string CODE, string MARKET, string RFC) {
        CLIENTESRequest inValue = new CLIENTESRequest();
        inValue.FECHA1 = FECHA1;
        inValue.FECHA2 = FECHA2;
        inValue.TOKEN = TOKEN;
        inValue.CODE = CODE;
        inValue.MARKET = MARKET;
        inValue.RFC = RFC;
        CLIENTESResponse retVal = ((SERVERParametrosPortType)(this)).CLIENTES(inValue);
        return retVal.@return;
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    System.Threading.Tasks.Task<CLIENTESResponse> SERVERParametrosPortType.CLIENTESAsync(CLIENTESRequest request) {
        return base.Channel.CLIENTESAsync(request);
    }
    
    public System.Threading.Tasks.Task<CLIENTESResponse> CLIENTESAsync(string FECHA1, string FECHA2, string TOKEN, string CODE, string MARKET, string RFC) {
        CLIENTESRequest inValue = new CLIENTESRequest();
        inValue.FECHA1 = FECHA1;
        inValue.FECHA2 = FECHA2;
        inValue.TOKEN = TOKEN;
        inValue.CODE = CODE;
        inValue.MARKET = MARKET;
        inValue.RFC = RFC;
        return ((SERVERParametrosPortType)(this)).CLIENTESAsync(inValue);
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    ORDENESResponse SERVERParametrosPortType.ORDENES(ORDENESRequest request) {
        return base.Channel.ORDENES(request);
    }
    
    public string ORDENES(string FECHA1, string FECHA2, string TOKEN, string RFC, string CODE, string MARKET) {
        ORDENESRequest inValue = new ORDENESRequest();
        inValue.FECHA1 = FECHA1;
        inValue.FECHA2 = FECHA2;
        inValue.TOKEN = TOKEN;
        inValue.RFC = RFC;
        inValue.CODE = CODE;
        inValue.MARKET = MARKET;
        ORDENESResponse retVal = ((SERVERParametrosPortType)(this)).ORDENES(inValue);
        return retVal.@return;
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    System.Threading.Tasks.Task<ORDENESResponse> SERVERParametrosPortType.ORDENESAsync(ORDENESRequest request) {
        return base.Channel.ORDENESAsync(request);
    }
    
    public System.Threading.Tasks.Task<ORDENESResponse> ORDENESAsync(string FECHA1, string FECHA2, string TOKEN, string RFC, string CODE, string MARKET) {
        ORDENESRequest inValue = new ORDENESRequest();
        inValue.FECHA1 = FECHA1;
        inValue.FECHA2 = FECHA2;
        inValue.TOKEN = TOKEN;
        inValue.RFC = RFC;
        inValue.CODE = CODE;
        inValue.MARKET = MARKET;
        return ((SERVERParametrosPortType)(this)).ORDENESAsync(inValue);
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    DESCARGACFDIResponse SERVERParametrosPortType.DESCARGACFDI(DESCARGACFDIRequest request) {
        return base.Channel.DESCARGACFDI(request);
    }
    
    public string DESCARGACFDI(string FECHA1, string FECHA2, string TOKEN, string RFC, string CODE, string tipocomprobante) {
        DESCARGACFDIRequest inValue = new DESCARGACFDIRequest();
        inValue.FECHA1 = FECHA1;
        inValue.FECHA2 = FECHA2;
        inValue.TOKEN = TOKEN;
        inValue.RFC = RFC;
        inValue.CODE = CODE;
        inValue.tipocomprobante = tipocomprobante;
        DESCARGACFDIResponse retVal = ((SERVERParametrosPortType)(this)).DESCARGACFDI(inValue);
        return retVal.@return;
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    System.Threading.Tasks.Task<DESCARGACFDIResponse> SERVERParametrosPortType.DESCARGACFDIAsync(DESCARGACFDIRequest request) {
        return base.Channel.DESCARGACFDIAsync(request);
    }
    
    public System.Threading.Tasks.Task<DESCARGACFDIResponse> DESCARGACFDIAsync(string FECHA1, string FECHA2, string TOKEN, string RFC, string CODE, string tipocomprobante) {
        DESCARGACFDIRequest inValue = new DESCARGACFDIRequest();
        inValue.FECHA1 = FECHA1;
        inValue.FECHA2 = FECHA2;
        inValue.TOKEN = TOKEN;
        inValue.RFC = RFC;
        inValue.CODE = CODE;
        inValue.tipocomprobante = tipocomprobante;
        return ((SERVERParametrosPortType)(this)).DESCARGACFDIAsync(inValue);
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    PRODUCTOSResponse SERVERParametrosPortType.PRODUCTOS(PRODUCTOSRequest request) {
        return base.Channel.PRODUCTOS(request);
    }
    
    public string PRODUCTOS(string CodProducto, string NombreProducto, string ClaveProdServ, string Unidad, string CodProductoMarketPlace, string ClaveUnidad, string RFC, string valuename, string sku) {
        PRODUCTOSRequest inValue = new PRODUCTOSRequest();
        inValue.CodProducto = CodProducto;
        inValue.NombreProducto = NombreProducto;
        inValue.ClaveProdServ = ClaveProdServ;
        inValue.Unidad = Unidad;
        inValue.CodProductoMarketPlace = CodProductoMarketPlace;
        inValue.ClaveUnidad = ClaveUnidad;
        inValue.RFC = RFC;
        inValue.valuename = valuename;
        inValue.sku = sku;
        PRODUCTOSResponse retVal = ((SERVERParametrosPortType)(this)).PRODUCTOS(inValue);
        return retVal.@return;
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    System.Threading.Tasks.Task<PRODUCTOSResponse> SERVERParametrosPortType.PRODUCTOSAsync(PRODUCTOSRequest request) {
        return base.Channel.PRODUCTOSAsync(request);
    }
    
    public System.Threading.Tasks.Task<PRODUCTOSResponse> PRODUCTOSAsync(string CodProducto, string NombreProducto, string ClaveProdServ, string Unidad, string CodProductoMarketPlace, string ClaveUnidad, string RFC, string valuename, string sku) {
        PRODUCTOSRequest inValue = new PRODUCTOSRequest();
        inValue.CodProducto = CodProducto;
        inValue.NombreProducto = NombreProducto;
        inValue.ClaveProdServ = ClaveProdServ;
        inValue.Unidad = Unidad;
        inValue.CodProductoMarketPlace = CodProductoMarketPlace;
        inValue.ClaveUnidad = ClaveUnidad;
        inValue.RFC = RFC;
        inValue.valuename = valuename;
        inValue.sku = sku;
        return ((SERVERParametrosPortType)(this)).PRODUCTOSAsync(inValue);
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    BUSCATODASORDENESResponse SERVERParametrosPortType.BUSCATODASORDENES(BUSCATODASORDENESRequest request) {
        return base.Channel.BUSCATODASORDENES(request);
    }
    
    public string BUSCATODASORDENES(string CodProductoMarketPlace, string identificador) {
        BUSCATODASORDENESRequest inValue = new BUSCATODASORDENESRequest();
        inValue.CodProductoMarketPlace = CodProductoMarketPlace;
        inValue.identificador = identificador;
        BUSCATODASORDENESResponse retVal = ((SERVERParametrosPortType)(this)).BUSCATODASORDENES(inValue);
        return retVal.@return;
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    System.Threading.Tasks.Task<BUSCATODASORDENESResponse> SERVERParametrosPortType.BUSCATODASORDENESAsync(BUSCATODASORDENESRequest request) {
        return base.Channel.BUSCATODASORDENESAsync(request);
    }
    
    public System.Threading.Tasks.Task<BUSCATODASORDENESResponse> BUSCATODASORDENESAsync(string CodProductoMarketPlace, string identificador) {
        BUSCATODASORDENESRequest inValue = new BUSCATODASORDENESRequest();
        inValue.CodProductoMarketPlace = CodProductoMarketPlace;
        inValue.identificador = identificador;
        return ((SERVERParametrosPortType)(this)).BUSCATODASORDENESAsync(inValue);
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    BUSCAORDENResponse SERVERParametrosPortType.BUSCAORDEN(BUSCAORDENRequest request) {
        return base.Channel.BUSCAORDEN(request);
    }
    
    public string BUSCAORDEN(string CodProductoMarketPlace) {
        BUSCAORDENRequest inValue = new BUSCAORDENRequest();
        inValue.CodProductoMarketPlace = CodProductoMarketPlace;
        BUSCAORDENResponse retVal = ((SERVERParametrosPortType)(this)).BUSCAORDEN(inValue);
        return retVal.@return;
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    System.Threading.Tasks.Task<BUSCAORDENResponse> SERVERParametrosPortType.BUSCAORDENAsync(BUSCAORDENRequest request) {
        return base.Channel.BUSCAORDENAsync(request);
    }
    
    public System.Threading.Tasks.Task<BUSCAORDENResponse> BUSCAORDENAsync(string CodProductoMarketPlace) {
        BUSCAORDENRequest inValue = new BUSCAORDENRequest();
        inValue.CodProductoMarketPlace = CodProductoMarketPlace;
        return ((SERVERParametrosPortType)(this)).BUSCAORDENAsync(inValue);
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    SendRequestXMLResponse SERVERParametrosPortType.SendRequestXML(SendRequestXMLRequest request) {
        return base.Channel.SendRequestXML(request);
    }
    
    public string SendRequestXML(string Request, string STATUS, string SalesChannel, string PurchaseDate, string SellerOrderId, string Partner, string Mat, string CU) {
        SendRequestXMLRequest inValue = new SendRequestXMLRequest();
        inValue.Request = Request;
        inValue.STATUS = STATUS;
        inValue.SalesChannel = SalesChannel;
        inValue.PurchaseDate = PurchaseDate;
        inValue.SellerOrderId = SellerOrderId;
        inValue.Partner = Partner;
        inValue.Mat = Mat;
        inValue.CU = CU;
        SendRequestXMLResponse retVal = ((SERVERParametrosPortType)(this)).SendRequestXML(inValue);
        return retVal.@return;
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    System.Threading.Tasks.Task<SendRequestXMLResponse> SERVERParametrosPortType.SendRequestXMLAsync(SendRequestXMLRequest request) {
        return base.Channel.SendRequestXMLAsync(request);
    }
    
    public System.Threading.Tasks.Task<SendRequestXMLResponse> SendRequestXMLAsync(string Request, string STATUS, string SalesChannel, string PurchaseDate, string SellerOrderId, string Partner, string Mat, string CU) {
        SendRequestXMLRequest inValue = new SendRequestXMLRequest();
        inValue.Request = Request;
        inValue.STATUS = STATUS;
        inValue.SalesChannel = SalesChannel;
        inValue.PurchaseDate = PurchaseDate;
        inValue.SellerOrderId = SellerOrderId;
        inValue.Partner = Partner;
        inValue.Mat = Mat;
        inValue.CU = CU;
        return ((SERVERParametrosPortType)(this)).SendRequestXMLAsync(inValue);
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    LeadsResponse SERVERParametrosPortType.Leads(LeadsRequest request) {
        return base.Channel.Leads(request);
    }
    
    public string Leads(string InteresadoEn, string RazonInteres, string Explicainteres, string Estado, string Nombre, string Correo, string Telefono, string Infoextra, string Fecha, string Elicitador, string Usuario) {
        LeadsRequest inValue = new LeadsRequest();
        inValue.InteresadoEn = InteresadoEn;
        inValue.RazonInteres = RazonInteres;
        inValue.Explicainteres = Explicainteres;
        inValue.Estado = Estado;
        inValue.Nombre = Nombre;
        inValue.Correo = Correo;
        inValue.Telefono = Telefono;
        inValue.Infoextra = Infoextra;
        inValue.Fecha = Fecha;
        inValue.Elicitador = Elicitador;
        inValue.Usuario = Usuario;
        LeadsResponse retVal = ((SERVERParametrosPortType)(this)).Leads(inValue);
        return retVal.@return;
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    System.Threading.Tasks.Task<LeadsResponse> SERVERParametrosPortType.LeadsAsync(LeadsRequest request) {
        return base.Channel.LeadsAsync(request);
    }
    
    public System.Threading.Tasks.Task<LeadsResponse> LeadsAsync(string InteresadoEn, string RazonInteres, string Explicainteres, string Estado, string Nombre, string Correo, string Telefono, string Infoextra, string Fecha, string Elicitador, string Usuario) {
        LeadsRequest inValue = new LeadsRequest();
        inValue.InteresadoEn = InteresadoEn;
        inValue.RazonInteres = RazonInteres;
        inValue.Explicainteres = Explicainteres;
        inValue.Estado = Estado;
        inValue.Nombre = Nombre;
        inValue.Correo = Correo;
        inValue.Telefono = Telefono;
        inValue.Infoextra = Infoextra;
        inValue.Fecha = Fecha;
        inValue.Elicitador = Elicitador;
        inValue.Usuario = Usuario;
        return ((SERVERParametrosPortType)(this)).LeadsAsync(inValue);
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    SoporteResponse SERVERParametrosPortType.Soporte(SoporteRequest request) {
        return base.Channel.Soporte(request);
    }
    
    public string Soporte(string TipoReporte, string Orden, string SitioOrden, string Estado, string Nombre, string Correo, string Telefono, string Observaciones, string Fecha, string Elicitador, string Usuario) {
        SoporteRequest inValue = new SoporteRequest();
        inValue.TipoReporte = TipoReporte;
        inValue.Orden = Orden;
        inValue.SitioOrden = SitioOrden;
        inValue.Estado = Estado;
        inValue.Nombre = Nombre;
        inValue.Correo = Correo;
        inValue.Telefono = Telefono;
        inValue.Observaciones = Observaciones;
        inValue.Fecha = Fecha;
        inValue.Elicitador = Elicitador;
        inValue.Usuario = Usuario;
        SoporteResponse retVal = ((SERVERParametrosPortType)(this)).Soporte(inValue);
        return retVal.@return;
    }
    
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    System.Threading.Tasks.Task<SoporteResponse> SERVERParametrosPortType.SoporteAsync(SoporteRequest request) {
        return base.Channel.SoporteAsync(request);
    }
    
    public System.Threading.Tasks.Task<SoporteResponse> SoporteAsync(string TipoReporte, string Orden, string SitioOrden, string Estado, string Nombre, string Correo, string Telefono, string Observaciones, string Fecha, string Elicitador, string Usuario) {
        SoporteRequest inValue = new SoporteRequest();
        inValue.TipoReporte = TipoReporte;
        inValue.Orden = Orden;
        inValue.SitioOrden = SitioOrden;
        inValue.Estado = Estado;
        inValue.Nombre = Nombre;
        inValue.Correo = Correo;
        inValue.Telefono = Telefono;
        inValue.Observaciones = Observaciones;
        inValue.Fecha = Fecha;
        inValue.Elicitador = Elicitador;
        inValue.Usuario = Usuario;
        return ((SERVERParametrosPortType)(this)).SoporteAsync(inValue);
    }
}
