namespace MerchantBLLWPF.wsRedPack {
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.ComponentModel;
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="RedpackWSSoap11Binding", Namespace="http://ws.redpack.com")]
    public partial class RedpackWS : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        private System.Threading.SendOrPostCallback historialCargoCombustibleOperationCompleted;

        private System.Threading.SendOrPostCallback bajarGuiasGtxOperationCompleted;

        private System.Threading.SendOrPostCallback buscaConductorNombreOperationCompleted;

        private System.Threading.SendOrPostCallback catalogoTiposAtencionOperationCompleted;

        private System.Threading.SendOrPostCallback buscaRutaDistribucionOrigenDestinoOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoDestinosInternacionalesOperationCompleted;

        private System.Threading.SendOrPostCallback generaMovimientoCircuitoOperationCompleted;

        private System.Threading.SendOrPostCallback reporteEnImpresoraDefinidaOperationCompleted;

        private System.Threading.SendOrPostCallback rastreoInternacionalOperationCompleted;

        private System.Threading.SendOrPostCallback documentacionAutomaticaInternacionalOperationCompleted;

        private System.Threading.SendOrPostCallback cargaDistribucionOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoClavesDEXOperationCompleted;

        private System.Threading.SendOrPostCallback conductorCircuitoOperationCompleted;

        private System.Threading.SendOrPostCallback buscaCircuitoExistenteOperationCompleted;

        private System.Threading.SendOrPostCallback validaUsuarioOperationCompleted;

        private System.Threading.SendOrPostCallback cierreGtxRecepcionOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoPoblacionPorEstadoOperationCompleted;

        private System.Threading.SendOrPostCallback guardaSituacionOperationCompleted;

        private System.Threading.SendOrPostCallback tarifasValoresDiariosInterOperationCompleted;

        private System.Threading.SendOrPostCallback documentacionInterUOperationCompleted;

        private System.Threading.SendOrPostCallback circuitoAgregaEmbarqueRecepcionOperationCompleted;

        private System.Threading.SendOrPostCallback verificacionCircuitosOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneSucursalesOperationCompleted;

        private System.Threading.SendOrPostCallback recuperaPasswordRBOperationCompleted;

        private System.Threading.SendOrPostCallback predocumentacionOperationCompleted;

        private System.Threading.SendOrPostCallback rastreoPorReferenciaOperationCompleted;

        private System.Threading.SendOrPostCallback buscaMatchCICGuiaUSPSOperationCompleted;

        private System.Threading.SendOrPostCallback obtenerPruebaDeEntregaOperationCompleted;

        private System.Threading.SendOrPostCallback BuscaGuiaInterManifiestoIneOperationCompleted;

        private System.Threading.SendOrPostCallback guardaManifiestoINEOperationCompleted;

        private System.Threading.SendOrPostCallback solicitaGtxOperationCompleted;

        private System.Threading.SendOrPostCallback buscaGuiaInterRpkOperationCompleted;

        private System.Threading.SendOrPostCallback centrosDistribucionOperationCompleted;

        private System.Threading.SendOrPostCallback buscaUnidadNombreOperationCompleted;

        private System.Threading.SendOrPostCallback guardaCircuitoOperationCompleted;

        private System.Threading.SendOrPostCallback subirGuiasGtxOperationCompleted;

        private System.Threading.SendOrPostCallback solicitaCompulsaOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoTipoEntregaOperationCompleted;

        private System.Threading.SendOrPostCallback validaGuiaOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoSituacionesOperationCompleted;

        private System.Threading.SendOrPostCallback rastreoOperationCompleted;

        private System.Threading.SendOrPostCallback documentacionInterFOperationCompleted;

        private System.Threading.SendOrPostCallback buscaCircuitoOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneValoresSeguroOperationCompleted;

        private System.Threading.SendOrPostCallback catalogoDireccionesGuiaWebOperationCompleted;

        private System.Threading.SendOrPostCallback buscaUnidadOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoIataInternacionalOperationCompleted;

        private System.Threading.SendOrPostCallback buscaSucursalesOcurreOperationCompleted;

        private System.Threading.SendOrPostCallback cierraGtxOperationCompleted;

        private System.Threading.SendOrPostCallback pruebaEntregaOperationCompleted;

        private System.Threading.SendOrPostCallback buscaSucursalCPOperationCompleted;

        private System.Threading.SendOrPostCallback generaGuiaElectronicaOperationCompleted;

        private System.Threading.SendOrPostCallback buscaConductorOperationCompleted;

        private System.Threading.SendOrPostCallback buscaEtiquetaInterOperationCompleted;

        private System.Threading.SendOrPostCallback consultaReciboNominaOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoTipoServicioOperationCompleted;

        private System.Threading.SendOrPostCallback buscaSucursalLatitudLongitudOperationCompleted;

        private System.Threading.SendOrPostCallback buscaReferenciaGuiaInterRpkOperationCompleted;

        private System.Threading.SendOrPostCallback documentaPaquetesOperationCompleted;

        private System.Threading.SendOrPostCallback solicitudRecoleccionWebOperationCompleted;

        private System.Threading.SendOrPostCallback direccionesRecoleccionCFOperationCompleted;

        private System.Threading.SendOrPostCallback cotizacionInternacionalOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoTipoEnvioCorreoOperationCompleted;

        private System.Threading.SendOrPostCallback solicitudRecoleccionCFOperationCompleted;

        private System.Threading.SendOrPostCallback generaGuiaElectronicaTransaccionalOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoSucursalesOperationCompleted;

        private System.Threading.SendOrPostCallback obtenerFormatoDeImpresionOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoDestinosLTLOperationCompleted;

        private System.Threading.SendOrPostCallback documentacionGuiaPalexOperationCompleted;

        private System.Threading.SendOrPostCallback generaReferenciaBancariaOperationCompleted;

        private System.Threading.SendOrPostCallback actualizacionSituacionesOperationCompleted;

        private System.Threading.SendOrPostCallback rastreoAvanzadoFrontOperationCompleted;

        private System.Threading.SendOrPostCallback validaUsuarioRadarOperationCompleted;

        private System.Threading.SendOrPostCallback sucursalesDistribucionCircuitoOperationCompleted;

        private System.Threading.SendOrPostCallback documentacionAutomaticaOperationCompleted;

        private System.Threading.SendOrPostCallback direccionRecoleccionClvOperationCompleted;

        private System.Threading.SendOrPostCallback altaDireccionGuiaWebOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneGuiasClienteOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoTiposIdentificacionOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneFechaOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoTipoGtxOperationCompleted;

        private System.Threading.SendOrPostCallback solicitudRecoleccionOperationCompleted;

        private System.Threading.SendOrPostCallback matrizDistribucionOperationCompleted;

        private System.Threading.SendOrPostCallback guiasCircuitoOperationCompleted;

        private System.Threading.SendOrPostCallback calculaCostoSeguroOperationCompleted;

        private System.Threading.SendOrPostCallback aseguraEnvioOperationCompleted;

        private System.Threading.SendOrPostCallback registraComentarioContactoOperationCompleted;

        private System.Threading.SendOrPostCallback rastreoAvanzadoOperationCompleted;

        private System.Threading.SendOrPostCallback clienteFacturacionOperationCompleted;

        private System.Threading.SendOrPostCallback pesoGTXOperationCompleted;

        private System.Threading.SendOrPostCallback direccionesRecoleccionOperationCompleted;

        private System.Threading.SendOrPostCallback buscaRutaDistribucionOperationCompleted;

        private System.Threading.SendOrPostCallback EnviaCorreoNotificacionOperationCompleted;

        private System.Threading.SendOrPostCallback guardaCambioOcurreOperationCompleted;

        private System.Threading.SendOrPostCallback buscaFacturaOperationCompleted;

        private System.Threading.SendOrPostCallback facturasAbiertasOperationCompleted;

        private System.Threading.SendOrPostCallback documentacionGuiaLTLOperationCompleted;

        private System.Threading.SendOrPostCallback cotizacionNacionalOperationCompleted;

        private System.Threading.SendOrPostCallback generaEtiquetaLogisticaOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoEstadosOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneCatalogoTipoEnvioOperationCompleted;

        private System.Threading.SendOrPostCallback descargaFacturaOperationCompleted;

        private System.Threading.SendOrPostCallback consultaDepositosBancariosOperationCompleted;

        private System.Threading.SendOrPostCallback busquedaCodigoPostalOperationCompleted;

        private System.Threading.SendOrPostCallback coberturaNacionalOperationCompleted;

        private System.Threading.SendOrPostCallback cotizacionLTLOperationCompleted;

        private System.Threading.SendOrPostCallback pesoCircuitoOperationCompleted;

        private System.Threading.SendOrPostCallback envioSinDatosOperationCompleted;

        private System.Threading.SendOrPostCallback documentacionOperationCompleted;

        private System.Threading.SendOrPostCallback obtieneDetalleGtxOperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;
        
        /// <remarks/>
        public RedpackWS() {
            this.Url = global::MerchantBLLWPF.Properties.Settings.Default.MerchantBLLWPF_wsRedPack_RedpackWS;
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        public new string Url {
            get {
                return base.Url;
            }
            set {
                if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                            && (this.useDefaultCredentialsSetExplicitly == false)) 
                            && (this.IsLocalFileSystemWebService(value) == false))) {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }
        
        public new bool UseDefaultCredentials {
            get {
                return base.UseDefaultCredentials;
            }
            set {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public event historialCargoCombustibleCompletedEventHandler historialCargoCombustibleCompleted;

        /// <remarks/>
        public event bajarGuiasGtxCompletedEventHandler bajarGuiasGtxCompleted;

        /// <remarks/>
        public event buscaConductorNombreCompletedEventHandler buscaConductorNombreCompleted;

        /// <remarks/>
        public event catalogoTiposAtencionCompletedEventHandler catalogoTiposAtencionCompleted;

        /// <remarks/>
        public event buscaRutaDistribucionOrigenDestinoCompletedEventHandler buscaRutaDistribucionOrigenDestinoCompleted;

        /// <remarks/>
        public event obtieneCatalogoDestinosInternacionalesCompletedEventHandler obtieneCatalogoDestinosInternacionalesCompleted;

        /// <remarks/>
        public event generaMovimientoCircuitoCompletedEventHandler generaMovimientoCircuitoCompleted;

        /// <remarks/>
        public event reporteEnImpresoraDefinidaCompletedEventHandler reporteEnImpresoraDefinidaCompleted;

        /// <remarks/>
        public event rastreoInternacionalCompletedEventHandler rastreoInternacionalCompleted;

        /// <remarks/>
        public event documentacionAutomaticaInternacionalCompletedEventHandler documentacionAutomaticaInternacionalCompleted;

        /// <remarks/>
        public event cargaDistribucionCompletedEventHandler cargaDistribucionCompleted;

        /// <remarks/>
        public event obtieneCatalogoClavesDEXCompletedEventHandler obtieneCatalogoClavesDEXCompleted;

        /// <remarks/>
        public event conductorCircuitoCompletedEventHandler conductorCircuitoCompleted;

        /// <remarks/>
        public event buscaCircuitoExistenteCompletedEventHandler buscaCircuitoExistenteCompleted;

        /// <remarks/>
        public event validaUsuarioCompletedEventHandler validaUsuarioCompleted;

        /// <remarks/>
        public event cierreGtxRecepcionCompletedEventHandler cierreGtxRecepcionCompleted;

        /// <remarks/>
        public event obtieneCatalogoPoblacionPorEstadoCompletedEventHandler obtieneCatalogoPoblacionPorEstadoCompleted;

        /// <remarks/>
        public event guardaSituacionCompletedEventHandler guardaSituacionCompleted;

        /// <remarks/>
        public event tarifasValoresDiariosInterCompletedEventHandler tarifasValoresDiariosInterCompleted;

        /// <remarks/>
        public event documentacionInterUCompletedEventHandler documentacionInterUCompleted;

        /// <remarks/>
        public event circuitoAgregaEmbarqueRecepcionCompletedEventHandler circuitoAgregaEmbarqueRecepcionCompleted;

        /// <remarks/>
        public event verificacionCircuitosCompletedEventHandler verificacionCircuitosCompleted;

        /// <remarks/>
        public event obtieneSucursalesCompletedEventHandler obtieneSucursalesCompleted;

        /// <remarks/>
        public event recuperaPasswordRBCompletedEventHandler recuperaPasswordRBCompleted;

        /// <remarks/>
        public event predocumentacionCompletedEventHandler predocumentacionCompleted;

        /// <remarks/>
        public event rastreoPorReferenciaCompletedEventHandler rastreoPorReferenciaCompleted;

        /// <remarks/>
        public event buscaMatchCICGuiaUSPSCompletedEventHandler buscaMatchCICGuiaUSPSCompleted;

        /// <remarks/>
        public event obtenerPruebaDeEntregaCompletedEventHandler obtenerPruebaDeEntregaCompleted;

        /// <remarks/>
        public event BuscaGuiaInterManifiestoIneCompletedEventHandler BuscaGuiaInterManifiestoIneCompleted;

        /// <remarks/>
        public event guardaManifiestoINECompletedEventHandler guardaManifiestoINECompleted;

        /// <remarks/>
        public event solicitaGtxCompletedEventHandler solicitaGtxCompleted;

        /// <remarks/>
        public event buscaGuiaInterRpkCompletedEventHandler buscaGuiaInterRpkCompleted;

        /// <remarks/>
        public event centrosDistribucionCompletedEventHandler centrosDistribucionCompleted;

        /// <remarks/>
        public event buscaUnidadNombreCompletedEventHandler buscaUnidadNombreCompleted;

        /// <remarks/>
        public event guardaCircuitoCompletedEventHandler guardaCircuitoCompleted;

        /// <remarks/>
        public event subirGuiasGtxCompletedEventHandler subirGuiasGtxCompleted;

        /// <remarks/>
        public event solicitaCompulsaCompletedEventHandler solicitaCompulsaCompleted;

        /// <remarks/>
        public event obtieneCatalogoTipoEntregaCompletedEventHandler obtieneCatalogoTipoEntregaCompleted;

        /// <remarks/>
        public event validaGuiaCompletedEventHandler validaGuiaCompleted;

        /// <remarks/>
        public event obtieneCatalogoSituacionesCompletedEventHandler obtieneCatalogoSituacionesCompleted;

        /// <remarks/>
        public event rastreoCompletedEventHandler rastreoCompleted;

        /// <remarks/>
        public event documentacionInterFCompletedEventHandler documentacionInterFCompleted;

        /// <remarks/>
        public event buscaCircuitoCompletedEventHandler buscaCircuitoCompleted;

        /// <remarks/>
        public event obtieneValoresSeguroCompletedEventHandler obtieneValoresSeguroCompleted;

        /// <remarks/>
        public event catalogoDireccionesGuiaWebCompletedEventHandler catalogoDireccionesGuiaWebCompleted;

        /// <remarks/>
        public event buscaUnidadCompletedEventHandler buscaUnidadCompleted;

        /// <remarks/>
        public event obtieneCatalogoIataInternacionalCompletedEventHandler obtieneCatalogoIataInternacionalCompleted;

        /// <remarks/>
        public event buscaSucursalesOcurreCompletedEventHandler buscaSucursalesOcurreCompleted;

        /// <remarks/>
        public event cierraGtxCompletedEventHandler cierraGtxCompleted;

        /// <remarks/>
        public event pruebaEntregaCompletedEventHandler pruebaEntregaCompleted;

        /// <remarks/>
        public event buscaSucursalCPCompletedEventHandler buscaSucursalCPCompleted;

        /// <remarks/>
        public event generaGuiaElectronicaCompletedEventHandler generaGuiaElectronicaCompleted;

        /// <remarks/>
        public event buscaConductorCompletedEventHandler buscaConductorCompleted;

        /// <remarks/>
        public event buscaEtiquetaInterCompletedEventHandler buscaEtiquetaInterCompleted;

        /// <remarks/>
        public event consultaReciboNominaCompletedEventHandler consultaReciboNominaCompleted;

        /// <remarks/>
        public event obtieneCatalogoTipoServicioCompletedEventHandler obtieneCatalogoTipoServicioCompleted;

        /// <remarks/>
        public event buscaSucursalLatitudLongitudCompletedEventHandler buscaSucursalLatitudLongitudCompleted;

        /// <remarks/>
        public event buscaReferenciaGuiaInterRpkCompletedEventHandler buscaReferenciaGuiaInterRpkCompleted;

        /// <remarks/>
        public event documentaPaquetesCompletedEventHandler documentaPaquetesCompleted;

        /// <remarks/>
        public event solicitudRecoleccionWebCompletedEventHandler solicitudRecoleccionWebCompleted;

        /// <remarks/>
        public event direccionesRecoleccionCFCompletedEventHandler direccionesRecoleccionCFCompleted;

        /// <remarks/>
        public event cotizacionInternacionalCompletedEventHandler cotizacionInternacionalCompleted;

        /// <remarks/>
        public event obtieneCatalogoTipoEnvioCorreoCompletedEventHandler obtieneCatalogoTipoEnvioCorreoCompleted;

        /// <remarks/>
        public event solicitudRecoleccionCFCompletedEventHandler solicitudRecoleccionCFCompleted;

        /// <remarks/>
        public event generaGuiaElectronicaTransaccionalCompletedEventHandler generaGuiaElectronicaTransaccionalCompleted;

        /// <remarks/>
        public event obtieneCatalogoSucursalesCompletedEventHandler obtieneCatalogoSucursalesCompleted;

        /// <remarks/>
        public event obtenerFormatoDeImpresionCompletedEventHandler obtenerFormatoDeImpresionCompleted;

        /// <remarks/>
        public event obtieneCatalogoDestinosLTLCompletedEventHandler obtieneCatalogoDestinosLTLCompleted;

        /// <remarks/>
        public event documentacionGuiaPalexCompletedEventHandler documentacionGuiaPalexCompleted;

        /// <remarks/>
        public event generaReferenciaBancariaCompletedEventHandler generaReferenciaBancariaCompleted;

        /// <remarks/>
        public event actualizacionSituacionesCompletedEventHandler actualizacionSituacionesCompleted;

        /// <remarks/>
        public event rastreoAvanzadoFrontCompletedEventHandler rastreoAvanzadoFrontCompleted;

        /// <remarks/>
        public event validaUsuarioRadarCompletedEventHandler validaUsuarioRadarCompleted;

        /// <remarks/>
        public event sucursalesDistribucionCircuitoCompletedEventHandler sucursalesDistribucionCircuitoCompleted;

        /// <remarks/>
        public event documentacionAutomaticaCompletedEventHandler documentacionAutomaticaCompleted;

        /// <remarks/>
        public event direccionRecoleccionClvCompletedEventHandler direccionRecoleccionClvCompleted;

        /// <remarks/>
        public event altaDireccionGuiaWebCompletedEventHandler altaDireccionGuiaWebCompleted;

        /// <remarks/>
        public event obtieneGuiasClienteCompletedEventHandler obtieneGuiasClienteCompleted;

        /// <remarks/>
        public event obtieneCatalogoTiposIdentificacionCompletedEventHandler obtieneCatalogoTiposIdentificacionCompleted;

        /// <remarks/>
        public event obtieneFechaCompletedEventHandler obtieneFechaCompleted;

        /// <remarks/>
        public event obtieneCatalogoTipoGtxCompletedEventHandler obtieneCatalogoTipoGtxCompleted;

        /// <remarks/>
        public event solicitudRecoleccionCompletedEventHandler solicitudRecoleccionCompleted;

        /// <remarks/>
        public event matrizDistribucionCompletedEventHandler matrizDistribucionCompleted;

        /// <remarks/>
        public event guiasCircuitoCompletedEventHandler guiasCircuitoCompleted;

        /// <remarks/>
        public event calculaCostoSeguroCompletedEventHandler calculaCostoSeguroCompleted;

        /// <remarks/>
        public event aseguraEnvioCompletedEventHandler aseguraEnvioCompleted;

        /// <remarks/>
        public event registraComentarioContactoCompletedEventHandler registraComentarioContactoCompleted;

        /// <remarks/>
        public event rastreoAvanzadoCompletedEventHandler rastreoAvanzadoCompleted;

        /// <remarks/>
        public event clienteFacturacionCompletedEventHandler clienteFacturacionCompleted;

        /// <remarks/>
        public event pesoGTXCompletedEventHandler pesoGTXCompleted;

        /// <remarks/>
        public event direccionesRecoleccionCompletedEventHandler direccionesRecoleccionCompleted;

        /// <remarks/>
        public event buscaRutaDistribucionCompletedEventHandler buscaRutaDistribucionCompleted;

        /// <remarks/>
        public event EnviaCorreoNotificacionCompletedEventHandler EnviaCorreoNotificacionCompleted;

        /// <remarks/>
        public event guardaCambioOcurreCompletedEventHandler guardaCambioOcurreCompleted;

        /// <remarks/>
        public event buscaFacturaCompletedEventHandler buscaFacturaCompleted;

        /// <remarks/>
        public event facturasAbiertasCompletedEventHandler facturasAbiertasCompleted;

        /// <remarks/>
        public event documentacionGuiaLTLCompletedEventHandler documentacionGuiaLTLCompleted;

        /// <remarks/>
        public event cotizacionNacionalCompletedEventHandler cotizacionNacionalCompleted;

        /// <remarks/>
        public event generaEtiquetaLogisticaCompletedEventHandler generaEtiquetaLogisticaCompleted;

        /// <remarks/>
        public event obtieneCatalogoEstadosCompletedEventHandler obtieneCatalogoEstadosCompleted;

        /// <remarks/>
        public event obtieneCatalogoTipoEnvioCompletedEventHandler obtieneCatalogoTipoEnvioCompleted;

        /// <remarks/>
        public event descargaFacturaCompletedEventHandler descargaFacturaCompleted;

        /// <remarks/>
        public event consultaDepositosBancariosCompletedEventHandler consultaDepositosBancariosCompleted;

        /// <remarks/>
        public event busquedaCodigoPostalCompletedEventHandler busquedaCodigoPostalCompleted;

        /// <remarks/>
        public event coberturaNacionalCompletedEventHandler coberturaNacionalCompleted;

        /// <remarks/>
        public event cotizacionLTLCompletedEventHandler cotizacionLTLCompleted;

        /// <remarks/>
        public event pesoCircuitoCompletedEventHandler pesoCircuitoCompleted;

        /// <remarks/>
        public event envioSinDatosCompletedEventHandler envioSinDatosCompleted;

        /// <remarks/>
        public event documentacionCompletedEventHandler documentacionCompleted;

        /// <remarks/>
        public event obtieneDetalleGtxCompletedEventHandler obtieneDetalleGtxCompleted;
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:historialCargoCombustible", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] historialCargoCombustible([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            object[] results = this.Invoke("historialCargoCombustible", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void historialCargoCombustibleAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            this.historialCargoCombustibleAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <remarks/>
        public void historialCargoCombustibleAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            if ((this.historialCargoCombustibleOperationCompleted == null)) {
                this.historialCargoCombustibleOperationCompleted = new System.Threading.SendOrPostCallback(this.OnhistorialCargoCombustibleOperationCompleted);
            }
            this.InvokeAsync("historialCargoCombustible", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.historialCargoCombustibleOperationCompleted, userState);
        }
        
        private void OnhistorialCargoCombustibleOperationCompleted(object arg) {
            if ((this.historialCargoCombustibleCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.historialCargoCombustibleCompleted(this, new historialCargoCombustibleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:bajarGuiasGtx", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] bajarGuiasGtx([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            object[] results = this.Invoke("bajarGuiasGtx", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void bajarGuiasGtxAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.bajarGuiasGtxAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void bajarGuiasGtxAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            if ((this.bajarGuiasGtxOperationCompleted == null)) {
                this.bajarGuiasGtxOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbajarGuiasGtxOperationCompleted);
            }
            this.InvokeAsync("bajarGuiasGtx", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.bajarGuiasGtxOperationCompleted, userState);
        }
        
        private void OnbajarGuiasGtxOperationCompleted(object arg) {
            if ((this.bajarGuiasGtxCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.bajarGuiasGtxCompleted(this, new bajarGuiasGtxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaConductorNombre", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaConductorNombre([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            object[] results = this.Invoke("buscaConductorNombre", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void buscaConductorNombreAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.buscaConductorNombreAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void buscaConductorNombreAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            if ((this.buscaConductorNombreOperationCompleted == null)) {
                this.buscaConductorNombreOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaConductorNombreOperationCompleted);
            }
            this.InvokeAsync("buscaConductorNombre", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaConductorNombreOperationCompleted, userState);
        }
        
        private void OnbuscaConductorNombreOperationCompleted(object arg) {
            if ((this.buscaConductorNombreCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.buscaConductorNombreCompleted(this, new buscaConductorNombreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:catalogoTiposAtencion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] catalogoTiposAtencion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            object[] results = this.Invoke("catalogoTiposAtencion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void catalogoTiposAtencionAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            this.catalogoTiposAtencionAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <remarks/>
        public void catalogoTiposAtencionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            if ((this.catalogoTiposAtencionOperationCompleted == null)) {
                this.catalogoTiposAtencionOperationCompleted = new System.Threading.SendOrPostCallback(this.OncatalogoTiposAtencionOperationCompleted);
            }
            this.InvokeAsync("catalogoTiposAtencion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.catalogoTiposAtencionOperationCompleted, userState);
        }
        
        private void OncatalogoTiposAtencionOperationCompleted(object arg) {
            if ((this.catalogoTiposAtencionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.catalogoTiposAtencionCompleted(this, new catalogoTiposAtencionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaRutaDistribucionOrigenDestino", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaRutaDistribucionOrigenDestino([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            object[] results = this.Invoke("buscaRutaDistribucionOrigenDestino", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void buscaRutaDistribucionOrigenDestinoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.buscaRutaDistribucionOrigenDestinoAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        public void buscaRutaDistribucionOrigenDestinoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            if ((this.buscaRutaDistribucionOrigenDestinoOperationCompleted == null)) {
                this.buscaRutaDistribucionOrigenDestinoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaRutaDistribucionOrigenDestinoOperationCompleted);
            }
            this.InvokeAsync("buscaRutaDistribucionOrigenDestino", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaRutaDistribucionOrigenDestinoOperationCompleted, userState);
        }
    }
}
