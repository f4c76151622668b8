/*
 * Wraps a set of remote SOAP operations as ordinary C# calls on one partial client class that
 * derives from SoapHttpClientProtocol. Each operation comes as a blocking method plus a pair of
 * Async overloads, and each overload pair shares a lazily created SendOrPostCallback field and a
 * private On…Completed handler. A call packs PIN, idUsuario, idUsuarioSpecified and, for most
 * operations, a Guia array into an object array. The base class serializes that array, posts it to
 * the service and turns the reply back into a Guia array. Async results come back through the
 * handler, which rewraps them into typed event args and raises the matching Completed event.
 * CancelAsync and a localhost-URL check round out the class.
 */
namespace MerchantBLLWPF.wsRedPack {
    using System.Xml.Serialization;
    using System.Web.Services.Protocols;
    using System.ComponentModel;
    using System.Web.Services;
    
    
    public partial class RedpackWS : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        /// <summary>
        /// Completion handler for the buscaRutaDistribucion async call. InvokeAsync hands it the
        /// outcome once the request finishes, and it runs through the synchronization context
        /// captured when the call started. In a WPF app that is normally the UI thread if the call
        /// began there.
        /// </summary>
        private void OnbuscaRutaDistribucionOperationCompleted(object arg) {
            // With no subscribers the handler does nothing, so the reply and any exception carried
            // in Error are silently dropped. Subscribe before starting the call if failures must
            // be seen.
            if ((this.buscaRutaDistribucionCompleted != null)) {
                // The cast holds because the base class always passes an InvokeCompletedEventArgs
                // to the SendOrPostCallback given to InvokeAsync.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The whole Results array, Error, Cancelled flag and the caller's userState are
                // forwarded unchanged. The typed args class decides how to read the result out of
                // Results.
                this.buscaRutaDistribucionCompleted(this, new buscaRutaDistribucionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The SOAPAction header is sent as "urn:EnviaCorreoNotificacion". Wrapped style puts the
        /// parameters as child elements of a wrapper element named after the method in the given
        /// namespace. Literal use means no SOAP-encoding type attributes are written. Changing any
        /// of these values changes the XML on the wire, and the service may then reject the
        /// request.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:EnviaCorreoNotificacion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] EnviaCorreoNotificacion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Invoke blocks the calling thread until the reply arrives. It finds this method by
            // the string name, so the string must stay equal to the C# method name. The array must
            // follow the parameter order of the signature. A SOAP fault surfaces as a
            // SoapException, and transport failures surface as WebException.
            object[] results = this.Invoke("EnviaCorreoNotificacion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The reply holds a single "return" element, so results has one entry. Because the
            // return element is nullable, a nil reply yields null here, not an empty array;
            // callers must check for null before iterating.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Convenience overload that passes a null userState. Calls started this way cannot be told
        /// apart in the Completed event and cannot be targeted by CancelAsync with a specific
        /// state.
        /// </summary>
        public void EnviaCorreoNotificacionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.EnviaCorreoNotificacionAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <summary>
        /// Starts the same request without blocking and returns before the reply arrives. The
        /// result is delivered only through EnviaCorreoNotificacionCompleted.
        /// </summary>
        public void EnviaCorreoNotificacionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The callback delegate is created on first use and then reused by every later call of
            // this operation. Each later call therefore allocates no new delegate, and all calls
            // route to the same handler.
            if ((this.EnviaCorreoNotificacionOperationCompleted == null)) {
                this.EnviaCorreoNotificacionOperationCompleted = new System.Threading.SendOrPostCallback(this.OnEnviaCorreoNotificacionOperationCompleted);
            }
            // While one call with a given non-null userState is still pending, starting another
            // with the same object throws InvalidOperationException. Use a distinct state object
            // per concurrent call, or null.
            this.InvokeAsync("EnviaCorreoNotificacion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.EnviaCorreoNotificacionOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs when an EnviaCorreoNotificacion async call finishes, is cancelled, or fails. All
        /// three outcomes arrive here and are told apart only by the Error and Cancelled values.
        /// </summary>
        private void OnEnviaCorreoNotificacionOperationCompleted(object arg) {
            if ((this.EnviaCorreoNotificacionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The sender is this client instance, so one handler subscribed to several clients
                // can tell them apart by sender.
                this.EnviaCorreoNotificacionCompleted(this, new EnviaCorreoNotificacionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Same binding shape as the other operations. Only the SOAPAction "urn:guardaCambioOcurre"
        /// and the wrapper element name differ.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:guardaCambioOcurre", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] guardaCambioOcurre([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // The operation name string here is also what Invoke uses to look up the attribute
            // metadata. Renaming the method without updating the string makes Invoke fail at run
            // time, not at compile time.
            object[] results = this.Invoke("guardaCambioOcurre", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns null when the service sends a nil return element.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Forwards to the full overload with no state object.
        /// </summary>
        public void guardaCambioOcurreAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.guardaCambioOcurreAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <summary>
        /// Non-blocking variant; the reply is raised through guardaCambioOcurreCompleted.
        /// </summary>
        public void guardaCambioOcurreAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazily creates the shared callback so repeated async calls reuse one delegate
            // instance.
            if ((this.guardaCambioOcurreOperationCompleted == null)) {
                this.guardaCambioOcurreOperationCompleted = new System.Threading.SendOrPostCallback(this.OnguardaCambioOcurreOperationCompleted);
            }
            // The argument array mirrors the synchronous call exactly, so both paths produce
            // identical request XML.
            this.InvokeAsync("guardaCambioOcurre", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.guardaCambioOcurreOperationCompleted, userState);
        }
        
        /// <summary>
        /// Rewraps the generic completion data into guardaCambioOcurreCompletedEventArgs, raised
        /// only when someone has subscribed.
        /// </summary>
        private void OnguardaCambioOcurreOperationCompleted(object arg) {
            if ((this.guardaCambioOcurreCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.guardaCambioOcurreCompleted(this, new guardaCambioOcurreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// SOAPAction "urn:buscaFactura", literal and wrapped like the rest.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaFactura", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaFactura([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking call; idUsuario reaches the service only when idUsuarioSpecified is true.
            // For example, (PIN, 5, false, guias) sends no idUsuario element at all.
            object[] results = this.Invoke("buscaFactura", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // A single-element results array is assumed; the cast fails with InvalidCastException
            // if the deserialized value is not a Guia array.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Null-state overload of buscaFacturaAsync.
        /// </summary>
        public void buscaFacturaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.buscaFacturaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <summary>
        /// Returns immediately; completion is reported via buscaFacturaCompleted on the captured
        /// context.
        /// </summary>
        public void buscaFacturaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            if ((this.buscaFacturaOperationCompleted == null)) {
                this.buscaFacturaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaFacturaOperationCompleted);
            }
            // A duplicate pending non-null userState throws here, before any request is sent.
            this.InvokeAsync("buscaFactura", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaFacturaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Dropped silently when buscaFacturaCompleted has no handlers, including any fault in
        /// Error.
        /// </summary>
        private void OnbuscaFacturaOperationCompleted(object arg) {
            if ((this.buscaFacturaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.buscaFacturaCompleted(this, new buscaFacturaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:facturasAbiertas", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] facturasAbiertas([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // PIN may be null; it is then serialized as nil because of the IsNullable setting on
            // the parameter.
            object[] results = this.Invoke("facturasAbiertas", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Caller receives exactly the array the service returned, possibly null or empty.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Delegates to the five-argument overload with userState null.
        /// </summary>
        public void facturasAbiertasAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.facturasAbiertasAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <summary>
        /// Async start for facturasAbiertas; the same callback field is reused across calls.
        /// </summary>
        public void facturasAbiertasAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            if ((this.facturasAbiertasOperationCompleted == null)) {
                this.facturasAbiertasOperationCompleted = new System.Threading.SendOrPostCallback(this.OnfacturasAbiertasOperationCompleted);
            }
            // Parameters are captured into the array at call time. Changes the caller makes
            // afterwards to the guias elements may still affect what is serialized if
            // serialization has not happened yet.
            this.InvokeAsync("facturasAbiertas", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.facturasAbiertasOperationCompleted, userState);
        }
        
        /// <summary>
        /// Converts the base completion args for facturasAbiertasCompleted subscribers.
        /// </summary>
        private void OnfacturasAbiertasOperationCompleted(object arg) {
            if ((this.facturasAbiertasCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.facturasAbiertasCompleted(this, new facturasAbiertasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// SOAPAction "urn:documentacionGuiaLTL"; the XML shape is identical to the other
        /// four-parameter operations.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:documentacionGuiaLTL", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] documentacionGuiaLTL([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Synchronous round trip; the thread stays blocked for the full network call up to the
            // client's Timeout.
            object[] results = this.Invoke("documentacionGuiaLTL", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Null when the reply's return element is nil.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Null-state shortcut for documentacionGuiaLTLAsync.
        /// </summary>
        public void documentacionGuiaLTLAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.documentacionGuiaLTLAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <summary>
        /// Non-blocking documentacionGuiaLTL; its outcome arrives in documentacionGuiaLTLCompleted.
        /// </summary>
        public void documentacionGuiaLTLAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            if ((this.documentacionGuiaLTLOperationCompleted == null)) {
                this.documentacionGuiaLTLOperationCompleted = new System.Threading.SendOrPostCallback(this.OndocumentacionGuiaLTLOperationCompleted);
            }
            // Same argument order as the blocking method, which Invoke and InvokeAsync both depend
            // on.
            this.InvokeAsync("documentacionGuiaLTL", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.documentacionGuiaLTLOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler; Cancelled is true when CancelAsync was called with this call's
        /// userState.
        /// </summary>
        private void OndocumentacionGuiaLTLOperationCompleted(object arg) {
            if ((this.documentacionGuiaLTLCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.documentacionGuiaLTLCompleted(this, new documentacionGuiaLTLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Binding for cotizacionNacional; only the action and element names differ from its
        /// neighbours.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:cotizacionNacional", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] cotizacionNacional([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking call. The guias array is written as repeated "guias" elements, one per
            // entry, and a null array is written as nil.
            object[] results = this.Invoke("cotizacionNacional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the deserialized reply array without further checks.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Passes null as userState.
        /// </summary>
        public void cotizacionNacionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.cotizacionNacionalAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <summary>
        /// Async start for cotizacionNacional.
        /// </summary>
        public void cotizacionNacionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            if ((this.cotizacionNacionalOperationCompleted == null)) {
                this.cotizacionNacionalOperationCompleted = new System.Threading.SendOrPostCallback(this.OncotizacionNacionalOperationCompleted);
            }
            // Reuses cotizacionNacionalOperationCompleted, created on the first async call.
            this.InvokeAsync("cotizacionNacional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.cotizacionNacionalOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises cotizacionNacionalCompleted only when it has subscribers.
        /// </summary>
        private void OncotizacionNacionalOperationCompleted(object arg) {
            if ((this.cotizacionNacionalCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.cotizacionNacionalCompleted(this, new cotizacionNacionalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// SOAPAction "urn:generaEtiquetaLogistica", literal and wrapped.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:generaEtiquetaLogistica", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] generaEtiquetaLogistica([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Same four-argument request shape; any SOAP fault from the service is thrown here as
            // SoapException.
            object[] results = this.Invoke("generaEtiquetaLogistica", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Null or a Guia array, exactly as deserialized.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with no state object.
        /// </summary>
        public void generaEtiquetaLogisticaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.generaEtiquetaLogisticaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <summary>
        /// Non-blocking generaEtiquetaLogistica with an optional caller state echoed back in the
        /// event.
        /// </summary>
        public void generaEtiquetaLogisticaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            if ((this.generaEtiquetaLogisticaOperationCompleted == null)) {
                this.generaEtiquetaLogisticaOperationCompleted = new System.Threading.SendOrPostCallback(this.OngeneraEtiquetaLogisticaOperationCompleted);
            }
            // The userState given here comes back unchanged as UserState in the completion args.
            this.InvokeAsync("generaEtiquetaLogistica", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.generaEtiquetaLogisticaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Rewraps results for generaEtiquetaLogisticaCompleted.
        /// </summary>
        private void OngeneraEtiquetaLogisticaOperationCompleted(object arg) {
            if ((this.generaEtiquetaLogisticaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.generaEtiquetaLogisticaCompleted(this, new generaEtiquetaLogisticaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Catalog operation with only three parameters: the request carries PIN and optionally
        /// idUsuario, and no guias element.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoEstados", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoEstados([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // The array has three entries to match the three-parameter signature. Adding a guias
            // entry would no longer match the method and would fail at run time.
            object[] results = this.Invoke("obtieneCatalogoEstados", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // The reply is still read as a Guia array even though no Guia array is sent.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Null-state overload of the three-parameter async call.
        /// </summary>
        public void obtieneCatalogoEstadosAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            this.obtieneCatalogoEstadosAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <summary>
        /// The userState is the fourth parameter here rather than the fifth, because there is no
        /// guias argument.
        /// </summary>
        public void obtieneCatalogoEstadosAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            if ((this.obtieneCatalogoEstadosOperationCompleted == null)) {
                this.obtieneCatalogoEstadosOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoEstadosOperationCompleted);
            }
            // Three-element argument array, mirroring the synchronous obtieneCatalogoEstados.
            this.InvokeAsync("obtieneCatalogoEstados", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneCatalogoEstadosOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises obtieneCatalogoEstadosCompleted when subscribed.
        /// </summary>
        private void OnobtieneCatalogoEstadosOperationCompleted(object arg) {
            if ((this.obtieneCatalogoEstadosCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.obtieneCatalogoEstadosCompleted(this, new obtieneCatalogoEstadosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Second three-parameter catalog operation, action "urn:obtieneCatalogoTipoEnvio".
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoTipoEnvio", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoTipoEnvio([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // No guias argument; only PIN, idUsuario and its Specified flag are sent.
            object[] results = this.Invoke("obtieneCatalogoTipoEnvio", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // Reply cast to Guia array, or null for a nil return.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with null userState.
        /// </summary>
        public void obtieneCatalogoTipoEnvioAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            this.obtieneCatalogoTipoEnvioAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <summary>
        /// Async start for obtieneCatalogoTipoEnvio.
        /// </summary>
        public void obtieneCatalogoTipoEnvioAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            if ((this.obtieneCatalogoTipoEnvioOperationCompleted == null)) {
                this.obtieneCatalogoTipoEnvioOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoTipoEnvioOperationCompleted);
            }
            // Shares the lazily created callback across calls of this operation only; each
            // operation has its own field.
            this.InvokeAsync("obtieneCatalogoTipoEnvio", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneCatalogoTipoEnvioOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion dispatch for obtieneCatalogoTipoEnvioCompleted.
        /// </summary>
        private void OnobtieneCatalogoTipoEnvioOperationCompleted(object arg) {
            if ((this.obtieneCatalogoTipoEnvioCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.obtieneCatalogoTipoEnvioCompleted(this, new obtieneCatalogoTipoEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Binding for descargaFactura, same literal and wrapped shape.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:descargaFactura", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] descargaFactura([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking four-argument call.
            object[] results = this.Invoke("descargaFactura", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the service's array; an empty reply wrapper gives null rather than an empty
            // array.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Null-state overload.
        /// </summary>
        public void descargaFacturaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.descargaFacturaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <summary>
        /// Async descargaFactura; the result arrives via descargaFacturaCompleted.
        /// </summary>
        public void descargaFacturaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            if ((this.descargaFacturaOperationCompleted == null)) {
                this.descargaFacturaOperationCompleted = new System.Threading.SendOrPostCallback(this.OndescargaFacturaOperationCompleted);
            }
            // Argument order must match the synchronous signature for serialization to line up.
            this.InvokeAsync("descargaFactura", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.descargaFacturaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Handler dropped when there are no descargaFacturaCompleted subscribers.
        /// </summary>
        private void OndescargaFacturaOperationCompleted(object arg) {
            if ((this.descargaFacturaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.descargaFacturaCompleted(this, new descargaFacturaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// SOAPAction "urn:consultaDepositosBancarios".
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:consultaDepositosBancarios", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] consultaDepositosBancarios([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Same request shape; idUsuario is omitted from the XML whenever idUsuarioSpecified is
            // false.
            object[] results = this.Invoke("consultaDepositosBancarios", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the deserialized reply.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with no state.
        /// </summary>
        public void consultaDepositosBancariosAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.consultaDepositosBancariosAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <summary>
        /// Non-blocking consultaDepositosBancarios.
        /// </summary>
        public void consultaDepositosBancariosAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            if ((this.consultaDepositosBancariosOperationCompleted == null)) {
                this.consultaDepositosBancariosOperationCompleted = new System.Threading.SendOrPostCallback(this.OnconsultaDepositosBancariosOperationCompleted);
            }
            // A distinct userState per concurrent call lets the handler match replies to requests.
            this.InvokeAsync("consultaDepositosBancarios", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.consultaDepositosBancariosOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises consultaDepositosBancariosCompleted with the rewrapped data.
        /// </summary>
        private void OnconsultaDepositosBancariosOperationCompleted(object arg) {
            if ((this.consultaDepositosBancariosCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.consultaDepositosBancariosCompleted(this, new consultaDepositosBancariosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Binding for busquedaCodigoPostal.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:busquedaCodigoPostal", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] busquedaCodigoPostal([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking call through Invoke with the usual four arguments.
            object[] results = this.Invoke("busquedaCodigoPostal", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Null for a nil return element.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Null-state overload.
        /// </summary>
        public void busquedaCodigoPostalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.busquedaCodigoPostalAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <summary>
        /// Async start for busquedaCodigoPostal.
        /// </summary>
        public void busquedaCodigoPostalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            if ((this.busquedaCodigoPostalOperationCompleted == null)) {
                this.busquedaCodigoPostalOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbusquedaCodigoPostalOperationCompleted);
            }
            // Uses the callback field created on first use.
            this.InvokeAsync("busquedaCodigoPostal", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.busquedaCodigoPostalOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion dispatch for busquedaCodigoPostalCompleted.
        /// </summary>
        private void OnbusquedaCodigoPostalOperationCompleted(object arg) {
            if ((this.busquedaCodigoPostalCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.busquedaCodigoPostalCompleted(this, new busquedaCodigoPostalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// SOAPAction "urn:coberturaNacional".
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:coberturaNacional", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] coberturaNacional([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Four-argument blocking request.
            object[] results = this.Invoke("coberturaNacional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Reply returned as deserialized.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with null userState.
        /// </summary>
        public void coberturaNacionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.coberturaNacionalAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <summary>
        /// Async coberturaNacional.
        /// </summary>
        public void coberturaNacionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            if ((this.coberturaNacionalOperationCompleted == null)) {
                this.coberturaNacionalOperationCompleted = new System.Threading.SendOrPostCallback(this.OncoberturaNacionalOperationCompleted);
            }
            // Argument array identical to the synchronous call.
            this.InvokeAsync("coberturaNacional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.coberturaNacionalOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises coberturaNacionalCompleted when subscribed.
        /// </summary>
        private void OncoberturaNacionalOperationCompleted(object arg) {
            if ((this.coberturaNacionalCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.coberturaNacionalCompleted(this, new coberturaNacionalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Binding for cotizacionLTL.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:cotizacionLTL", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] cotizacionLTL([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking request; faults throw SoapException.
            object[] results = this.Invoke("cotizacionLTL", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Null or the returned Guia array.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Null-state overload.
        /// </summary>
        public void cotizacionLTLAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.cotizacionLTLAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <summary>
        /// Async cotizacionLTL.
        /// </summary>
        public void cotizacionLTLAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            if ((this.cotizacionLTLOperationCompleted == null)) {
                this.cotizacionLTLOperationCompleted = new System.Threading.SendOrPostCallback(this.OncotizacionLTLOperationCompleted);
            }
            // Shares cotizacionLTLOperationCompleted across calls.
            this.InvokeAsync("cotizacionLTL", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.cotizacionLTLOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion dispatch for cotizacionLTLCompleted.
        /// </summary>
        private void OncotizacionLTLOperationCompleted(object arg) {
            if ((this.cotizacionLTLCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.cotizacionLTLCompleted(this, new cotizacionLTLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Binding for pesoCircuito, the last four-parameter operation in this class.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:pesoCircuito", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] pesoCircuito([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking request with PIN, idUsuario, flag and guias.
            object[] results = this.Invoke("pesoCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Reply array or null.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with null userState.
        /// </summary>
        public void pesoCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.pesoCircuitoAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void pesoCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazy creation of the pesoCircuito callback delegate.
            if ((this.pesoCircuitoOperationCompleted == null)) {
                this.pesoCircuitoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnpesoCircuitoOperationCompleted);
            }
            // Non-blocking send; pesoCircuitoCompleted reports the outcome.
            this.InvokeAsync("pesoCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.pesoCircuitoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises pesoCircuitoCompleted only when it has handlers.
        /// </summary>
        private void OnpesoCircuitoOperationCompleted(object arg) {
            if ((this.pesoCircuitoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.pesoCircuitoCompleted(this, new pesoCircuitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        public new void CancelAsync(object userState) {
            // Cancels the pending async call registered under this userState. The call's Completed
            // event is still raised, with Cancelled set. A state that matches no pending call
            // leaves everything unchanged.
            base.CancelAsync(userState);
        }
        
        private bool IsLocalFileSystemWebService(string url) {
            // Null or empty is answered before building a Uri, because the Uri constructor would
            // throw on either.
            if (((url == null) 
                        || (url == string.Empty))) {
                return false;
            }
            // A relative or malformed URL throws UriFormatException here instead of returning
            // false.
            System.Uri wsUri = new System.Uri(url);
            // Port is the explicit port, or the scheme default when none is given, so a URL
            // without a port usually gives 80 or 443 and fails the check.
            if (((wsUri.Port >= 1024) 
                        && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0))) {
                return true;
            }
            return false;
        }
    }
}
