[System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
[System.ServiceModel.ServiceContractAttribute(Namespace="urn:http://invoicing.example/QA2/web_services/servidorMarket.php", ConfigurationName="SERVERParametrosPortType")]
public interface SERVERParametrosPortType {

    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/RequestXMLCFDI", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute(Style=System.ServiceModel.OperationFormatStyle.Rpc, Use=System.ServiceModel.OperationFormatUse.Encoded)]
    RequestXMLCFDIResponse RequestXMLCFDI(RequestXMLCFDIRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/RequestXMLCFDI", ReplyAction="*")]
    System.Threading.Tasks.Task<RequestXMLCFDIResponse> RequestXMLCFDIAsync(RequestXMLCFDIRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/CLIENTES", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute(Style=System.ServiceModel.OperationFormatStyle.Rpc, Use=System.ServiceModel.OperationFormatUse.Encoded)]
    CLIENTESResponse CLIENTES(CLIENTESRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/CLIENTES", ReplyAction="*")]
    System.Threading.Tasks.Task<CLIENTESResponse> CLIENTESAsync(CLIENTESRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/ORDENES", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute(Style=System.ServiceModel.OperationFormatStyle.Rpc, Use=System.ServiceModel.OperationFormatUse.Encoded)]
    ORDENESResponse ORDENES(ORDENESRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/ORDENES", ReplyAction="*")]
    System.Threading.Tasks.Task<ORDENESResponse> ORDENESAsync(ORDENESRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/DESCARGACFDI", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute(Style=System.ServiceModel.OperationFormatStyle.Rpc, Use=System.ServiceModel.OperationFormatUse.Encoded)]
    DESCARGACFDIResponse DESCARGACFDI(DESCARGACFDIRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/DESCARGACFDI", ReplyAction="*")]
    System.Threading.Tasks.Task<DESCARGACFDIResponse> DESCARGACFDIAsync(DESCARGACFDIRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/PRODUCTOS", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute(Style=System.ServiceModel.OperationFormatStyle.Rpc, Use=System.ServiceModel.OperationFormatUse.Encoded)]
    PRODUCTOSResponse PRODUCTOS(PRODUCTOSRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/PRODUCTOS", ReplyAction="*")]
    System.Threading.Tasks.Task<PRODUCTOSResponse> PRODUCTOSAsync(PRODUCTOSRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/BUSCATODASORDENES", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute(Style=System.ServiceModel.OperationFormatStyle.Rpc, Use=System.ServiceModel.OperationFormatUse.Encoded)]
    BUSCATODASORDENESResponse BUSCATODASORDENES(BUSCATODASORDENESRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/BUSCATODASORDENES", ReplyAction="*")]
    System.Threading.Tasks.Task<BUSCATODASORDENESResponse> BUSCATODASORDENESAsync(BUSCATODASORDENESRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/BUSCAORDEN", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute(Style=System.ServiceModel.OperationFormatStyle.Rpc, Use=System.ServiceModel.OperationFormatUse.Encoded)]
    BUSCAORDENResponse BUSCAORDEN(BUSCAORDENRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/BUSCAORDEN", ReplyAction="*")]
    System.Threading.Tasks.Task<BUSCAORDENResponse> BUSCAORDENAsync(BUSCAORDENRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/SendRequestXML", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute(Style=System.ServiceModel.OperationFormatStyle.Rpc, Use=System.ServiceModel.OperationFormatUse.Encoded)]
    SendRequestXMLResponse SendRequestXML(SendRequestXMLRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/SendRequestXML", ReplyAction="*")]
    System.Threading.Tasks.Task<SendRequestXMLResponse> SendRequestXMLAsync(SendRequestXMLRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/Leads", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute(Style=System.ServiceModel.OperationFormatStyle.Rpc, Use=System.ServiceModel.OperationFormatUse.Encoded)]
    LeadsResponse Leads(LeadsRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/Leads", ReplyAction="*")]
    System.Threading.Tasks.Task<LeadsResponse> LeadsAsync(LeadsRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/Soporte", ReplyAction="*")]
    [System.ServiceModel.XmlSerializerFormatAttribute(Style=System.ServiceModel.OperationFormatStyle.Rpc, Use=System.ServiceModel.OperationFormatUse.Encoded)]
    SoporteResponse Soporte(SoporteRequest request);
    
    [System.ServiceModel.OperationContractAttribute(Action="https://invoicing.example/QA2/web_services/servidorMarket.php/Soporte", ReplyAction="*")]
    System.Threading.Tasks.Task<SoporteResponse> SoporteAsync(SoporteRequest request);
}
