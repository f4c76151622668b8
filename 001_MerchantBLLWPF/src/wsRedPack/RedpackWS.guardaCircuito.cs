/*
 * Sends document/literal SOAP requests to a remote web service, one operation per method: each
 * takes a PIN string and a user id, most also take a Guia array, and each returns the Guia array
 * from the reply. Each operation has a blocking method that calls Invoke and casts the first
 * result, plus Async overloads that call InvokeAsync and report back through a per-operation
 * SendOrPostCallback field and a Completed event. The operation name string passed to Invoke or
 * InvokeAsync is looked up by the base class against the attributed method of that name on this
 * class, which supplies the SOAP action, namespaces and element names. The only state shared
 * between calls is the lazily created callback delegates, plus what the base protocol class holds,
 * such as the Url, Timeout, credentials and the table of pending async calls.
 */
namespace MerchantBLLWPF.wsRedPack {
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    
    
    public partial class RedpackWS : System.Web.Services.Protocols.SoapHttpClientProtocol {

        /// <remarks/>
        public void buscaUnidadNombreAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The completion delegate is created on first use and stored in its field, so later
            // calls reuse one instance. It has to exist before InvokeAsync runs, because
            // InvokeAsync receives it as the callback to fire when the reply or an error arrives.
            if ((this.buscaUnidadNombreOperationCompleted == null)) {
                // Binding to the private handler makes every finished buscaUnidadNombre call pass
                // through one method, whoever started it, and that method decides whether to raise
                // the public event.
                this.buscaUnidadNombreOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaUnidadNombreOperationCompleted);
            }
            // InvokeAsync returns at once. The base class captures the current synchronization
            // context here and posts the callback through it, so when this is called from the WPF
            // UI thread the handler later runs on that thread. The object array must follow the
            // parameter order of the attributed method named by the string, because the values are
            // matched by position.
            this.InvokeAsync("buscaUnidadNombre", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaUnidadNombreOperationCompleted, userState);
        }
        
        /// <summary>
        /// Turns the untyped callback argument from the base class into the typed
        /// buscaUnidadNombreCompletedEventArgs and raises the public event.
        /// </summary>
        private void OnbuscaUnidadNombreOperationCompleted(object arg) {
            // With no subscriber the outcome is discarded silently, including any Error. A handler
            // must therefore be attached before the Async call completes, or the result is lost.
            if ((this.buscaUnidadNombreCompleted != null)) {
                // The cast holds because InvokeAsync passes its own InvokeCompletedEventArgs to
                // the callback it was given.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState are forwarded unchanged. When Error is
                // set or Cancelled is true, Results does not carry a usable reply, so handlers
                // should check those two first.
                this.buscaUnidadNombreCompleted(this, new buscaUnidadNombreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:guardaCircuito", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] guardaCircuito([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Invoke blocks the calling thread until the reply arrives or the base Timeout
            // elapses, so calling it on the WPF UI thread freezes the window for that time.
            // idUsuarioSpecified is still passed positionally even though XmlIgnore keeps it out
            // of the XML. Under the XmlSerializer Specified convention, false omits the idUsuario
            // element from the request entirely. A SOAP fault from the service is thrown here as a
            // SoapException.
            object[] results = this.Invoke("guardaCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // results[0] is the value deserialized from the response element named return. If that
            // value is null the cast also gives null, so callers should test for null before
            // iterating.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void guardaCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with a null userState, so the completed handler receives no state to tell
            // this call apart from other pending ones.
            this.guardaCircuitoAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void guardaCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Same lazy, create-once setup as the other operations. Each operation keeps its own
            // delegate field, so completions of different operations never cross over.
            if ((this.guardaCircuitoOperationCompleted == null)) {
                // The delegate points at OnguardaCircuitoOperationCompleted, which converts the
                // base-class arguments into the guardaCircuito-specific event arguments.
                this.guardaCircuitoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnguardaCircuitoOperationCompleted);
            }
            // The string "guardaCircuito" must match the attributed synchronous method's name
            // exactly. A rename on one side only makes the base class fail to find the method
            // metadata at run time. A non-null userState still tied to a pending call is refused
            // by the base class, so use a fresh object per concurrent call.
            this.InvokeAsync("guardaCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.guardaCircuitoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs through the synchronization context captured when guardaCircuitoAsync was called,
        /// not on the network thread that received the reply.
        /// </summary>
        private void OnguardaCircuitoOperationCompleted(object arg) {
            // Without any guardaCircuitoCompleted subscriber, the reply or error is dropped here.
            if ((this.guardaCircuitoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // A failure such as a SOAP fault or a timeout arrives here in Error instead of
                // being thrown, unlike the blocking guardaCircuito.
                this.guardaCircuitoCompleted(this, new guardaCircuitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:subirGuiasGtx", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] subirGuiasGtx([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Same request shape as guardaCircuito. PIN is marked IsNullable, so a null PIN is
            // written as an element flagged xsi:nil instead of being left out. Each item of guias
            // is written as its own sibling element named guias, with no wrapper element around
            // the array.
            object[] results = this.Invoke("subirGuiasGtx", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The cast needs the return element to deserialize as a Guia array. A null value
            // passes straight through as null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void subirGuiasGtxAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Shorthand overload that passes null as userState.
            this.subirGuiasGtxAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void subirGuiasGtxAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The subscriber gets its result only through subscribers of subirGuiasGtxCompleted,
            // which this delegate eventually raises.
            if ((this.subirGuiasGtxOperationCompleted == null)) {
                this.subirGuiasGtxOperationCompleted = new System.Threading.SendOrPostCallback(this.OnsubirGuiasGtxOperationCompleted);
            }
            // Parameters are packed in signature order. The Wrapped parameter style puts them
            // inside one request element named after the operation, in the namespace declared on
            // the synchronous method.
            this.InvokeAsync("subirGuiasGtx", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.subirGuiasGtxOperationCompleted, userState);
        }
        
        /// <summary>
        /// Converts the completion into subirGuiasGtxCompletedEventArgs for subscribers.
        /// </summary>
        private void OnsubirGuiasGtxOperationCompleted(object arg) {
            // An unsubscribed event means the reply is discarded.
            if ((this.subirGuiasGtxCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // UserState is handed back as given, so a caller that passed an identifying object
                // can match this completion to its request.
                this.subirGuiasGtxCompleted(this, new subirGuiasGtxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:solicitaCompulsa", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] solicitaCompulsa([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // The SOAP action sent with this request is the urn value on the attribute above. The
            // four values are matched by position to PIN, idUsuario, idUsuarioSpecified and guias.
            object[] results = this.Invoke("solicitaCompulsa", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the deserialized return element, or null when the reply carries a null value
            // there.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void solicitaCompulsaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Delegates to the five-argument overload with no userState.
            this.solicitaCompulsaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void solicitaCompulsaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Created once and reused for every later solicitaCompulsaAsync call on this instance.
            if ((this.solicitaCompulsaOperationCompleted == null)) {
                this.solicitaCompulsaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnsolicitaCompulsaOperationCompleted);
            }
            // Control returns to the caller before any network work finishes. The reply is
            // delivered later via OnsolicitaCompulsaOperationCompleted.
            this.InvokeAsync("solicitaCompulsa", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.solicitaCompulsaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs on the context captured at the start of the call and raises
        /// solicitaCompulsaCompleted when it has subscribers.
        /// </summary>
        private void OnsolicitaCompulsaOperationCompleted(object arg) {
            if ((this.solicitaCompulsaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error and Cancelled are passed along unchanged, so handlers must check them
                // before trusting Results.
                this.solicitaCompulsaCompleted(this, new solicitaCompulsaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoTipoEntrega", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoTipoEntrega([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // Takes no Guia array, so the request carries only PIN and, when idUsuarioSpecified is
            // true, idUsuario. The reply is still read as a Guia array.
            object[] results = this.Invoke("obtieneCatalogoTipoEntrega", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // The single return value sits at index 0 of the results array.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void obtieneCatalogoTipoEntregaAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            // Three-argument form that supplies a null userState.
            this.obtieneCatalogoTipoEntregaAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <remarks/>
        public void obtieneCatalogoTipoEntregaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // The delegate field is specific to this operation, so its completions never reach
            // another operation's handler.
            if ((this.obtieneCatalogoTipoEntregaOperationCompleted == null)) {
                this.obtieneCatalogoTipoEntregaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoTipoEntregaOperationCompleted);
            }
            // Only three values are sent here. Their count and order must match the parameters of
            // the synchronous obtieneCatalogoTipoEntrega, or the base class cannot map them onto
            // the request.
            this.InvokeAsync("obtieneCatalogoTipoEntrega", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneCatalogoTipoEntregaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Wraps the completion in obtieneCatalogoTipoEntregaCompletedEventArgs and raises the
        /// event when someone listens.
        /// </summary>
        private void OnobtieneCatalogoTipoEntregaOperationCompleted(object arg) {
            if ((this.obtieneCatalogoTipoEntregaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // All four base-class values pass through unchanged.
                this.obtieneCatalogoTipoEntregaCompleted(this, new obtieneCatalogoTipoEntregaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:validaGuia", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] validaGuia([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocks until validaGuia answers. A SOAP fault is thrown as a SoapException instead
            // of being returned.
            object[] results = this.Invoke("validaGuia", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // A null return element gives a null array here, not an empty one.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void validaGuiaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Passes null as userState, so completions from this overload carry no caller state.
            this.validaGuiaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void validaGuiaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Same create-on-first-use pattern, so the first Async call allocates the delegate and
            // later calls reuse it.
            if ((this.validaGuiaOperationCompleted == null)) {
                this.validaGuiaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnvalidaGuiaOperationCompleted);
            }
            // Starts validaGuia without blocking. The outcome comes only through
            // validaGuiaCompleted.
            this.InvokeAsync("validaGuia", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.validaGuiaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Callback target for validaGuiaAsync, run on the captured synchronization context.
        /// </summary>
        private void OnvalidaGuiaOperationCompleted(object arg) {
            // Without a subscriber the result and any error disappear.
            if ((this.validaGuiaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.validaGuiaCompleted(this, new validaGuiaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoSituaciones", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoSituaciones([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // A catalogue-style call like obtieneCatalogoTipoEntrega, sending PIN and idUsuario
            // only.
            object[] results = this.Invoke("obtieneCatalogoSituaciones", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // Cast of the first result. It is null if the reply's return element is nil.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void obtieneCatalogoSituacionesAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            // No-state overload.
            this.obtieneCatalogoSituacionesAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <remarks/>
        public void obtieneCatalogoSituacionesAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // The delegate is created lazily, before InvokeAsync needs it.
            if ((this.obtieneCatalogoSituacionesOperationCompleted == null)) {
                this.obtieneCatalogoSituacionesOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoSituacionesOperationCompleted);
            }
            // The operation name string must match the synchronous method
            // obtieneCatalogoSituaciones, whose attributes define the request.
            this.InvokeAsync("obtieneCatalogoSituaciones", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneCatalogoSituacionesOperationCompleted, userState);
        }
        
        /// <summary>
        /// Re-raises the finished call as obtieneCatalogoSituacionesCompleted.
        /// </summary>
        private void OnobtieneCatalogoSituacionesOperationCompleted(object arg) {
            if ((this.obtieneCatalogoSituacionesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The event receives this proxy as sender, along with the forwarded results and
                // status.
                this.obtieneCatalogoSituacionesCompleted(this, new obtieneCatalogoSituacionesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:rastreo", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] rastreo([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Same four-value request as validaGuia. idUsuarioSpecified decides whether idUsuario
            // appears in the XML.
            object[] results = this.Invoke("rastreo", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The returned Guia array comes from the return element, and null passes through
            // unchanged.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void rastreoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with a null userState.
            this.rastreoAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void rastreoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazily created callback for rastreo completions.
            if ((this.rastreoOperationCompleted == null)) {
                this.rastreoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnrastreoOperationCompleted);
            }
            // Non-blocking. A reused non-null userState that is still pending is refused by the
            // base class.
            this.InvokeAsync("rastreo", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.rastreoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs when rastreoAsync finishes and raises rastreoCompleted if anything subscribes.
        /// </summary>
        private void OnrastreoOperationCompleted(object arg) {
            if ((this.rastreoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Handlers should read Error and Cancelled before Results.
                this.rastreoCompleted(this, new rastreoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:documentacionInterF", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] documentacionInterF([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends PIN, idUsuario and the guias elements, and blocks until the reply or the base
            // Timeout.
            object[] results = this.Invoke("documentacionInterF", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the deserialized return element, or null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void documentacionInterFAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Shorthand with no userState.
            this.documentacionInterFAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void documentacionInterFAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // First use creates the callback, and later calls reuse it.
            if ((this.documentacionInterFOperationCompleted == null)) {
                this.documentacionInterFOperationCompleted = new System.Threading.SendOrPostCallback(this.OndocumentacionInterFOperationCompleted);
            }
            // Starts documentacionInterF asynchronously. The outcome arrives through
            // OndocumentacionInterFOperationCompleted.
            this.InvokeAsync("documentacionInterF", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.documentacionInterFOperationCompleted, userState);
        }
        
        /// <summary>
        /// Converts the completion into documentacionInterFCompletedEventArgs.
        /// </summary>
        private void OndocumentacionInterFOperationCompleted(object arg) {
            // With no subscriber the completion is ignored.
            if ((this.documentacionInterFCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.documentacionInterFCompleted(this, new documentacionInterFCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaCircuito", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaCircuito([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking call. From the WPF UI thread it stalls the interface until the service
            // answers.
            object[] results = this.Invoke("buscaCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The first and only result is cast to the Guia array, and null stays null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void buscaCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Supplies a null userState to the full overload.
            this.buscaCircuitoAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void buscaCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Ensures the buscaCircuito completion delegate exists before InvokeAsync takes it.
            if ((this.buscaCircuitoOperationCompleted == null)) {
                this.buscaCircuitoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaCircuitoOperationCompleted);
            }
            // The four values follow the synchronous buscaCircuito signature in order.
            this.InvokeAsync("buscaCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaCircuitoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises buscaCircuitoCompleted on the captured context.
        /// </summary>
        private void OnbuscaCircuitoOperationCompleted(object arg) {
            if ((this.buscaCircuitoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState reach the handler unchanged.
                this.buscaCircuitoCompleted(this, new buscaCircuitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneValoresSeguro", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneValoresSeguro([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // Takes no Guia array, so the request holds PIN and, when specified, idUsuario.
            object[] results = this.Invoke("obtieneValoresSeguro", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // The reply's return element, read as a Guia array, or null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void obtieneValoresSeguroAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            // No-state overload of obtieneValoresSeguroAsync.
            this.obtieneValoresSeguroAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <remarks/>
        public void obtieneValoresSeguroAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // The callback is created once per proxy instance.
            if ((this.obtieneValoresSeguroOperationCompleted == null)) {
                this.obtieneValoresSeguroOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneValoresSeguroOperationCompleted);
            }
            // Three values, matching the three parameters of the synchronous obtieneValoresSeguro.
            this.InvokeAsync("obtieneValoresSeguro", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneValoresSeguroOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler that raises obtieneValoresSeguroCompleted when subscribed.
        /// </summary>
        private void OnobtieneValoresSeguroOperationCompleted(object arg) {
            if ((this.obtieneValoresSeguroCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error and Cancelled are forwarded for the handler to check first.
                this.obtieneValoresSeguroCompleted(this, new obtieneValoresSeguroCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:catalogoDireccionesGuiaWeb", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] catalogoDireccionesGuiaWeb([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Four-value request like the others that take guias. Each array item becomes a
            // separate guias element.
            object[] results = this.Invoke("catalogoDireccionesGuiaWeb", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the cast first result, and callers should allow for null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void catalogoDireccionesGuiaWebAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with null userState.
            this.catalogoDireccionesGuiaWebAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void catalogoDireccionesGuiaWebAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazy creation keeps one delegate for all catalogoDireccionesGuiaWeb async calls.
            if ((this.catalogoDireccionesGuiaWebOperationCompleted == null)) {
                this.catalogoDireccionesGuiaWebOperationCompleted = new System.Threading.SendOrPostCallback(this.OncatalogoDireccionesGuiaWebOperationCompleted);
            }
            // Returns immediately. The reply arrives through catalogoDireccionesGuiaWebCompleted.
            this.InvokeAsync("catalogoDireccionesGuiaWeb", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.catalogoDireccionesGuiaWebOperationCompleted, userState);
        }
        
        /// <summary>
        /// Turns the base completion into the operation-specific event arguments.
        /// </summary>
        private void OncatalogoDireccionesGuiaWebOperationCompleted(object arg) {
            // A missing subscriber means the outcome is discarded.
            if ((this.catalogoDireccionesGuiaWebCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.catalogoDireccionesGuiaWebCompleted(this, new catalogoDireccionesGuiaWebCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaUnidad", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaUnidad([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocks for the buscaUnidad reply, and a SOAP fault surfaces as a SoapException.
            object[] results = this.Invoke("buscaUnidad", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // A null return element yields a null array.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void buscaUnidadAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Passes null as userState.
            this.buscaUnidadAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void buscaUnidadAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Creates the buscaUnidad completion delegate on first use.
            if ((this.buscaUnidadOperationCompleted == null)) {
                this.buscaUnidadOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaUnidadOperationCompleted);
            }
            // The order of values must match the synchronous buscaUnidad parameters.
            this.InvokeAsync("buscaUnidad", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaUnidadOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises buscaUnidadCompleted on the context captured at the start of the call.
        /// </summary>
        private void OnbuscaUnidadOperationCompleted(object arg) {
            if ((this.buscaUnidadCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Handlers must check Error and Cancelled before reading Results.
                this.buscaUnidadCompleted(this, new buscaUnidadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoIataInternacional", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoIataInternacional([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // Three-value request with no Guia array, whose reply is still read as a Guia array.
            object[] results = this.Invoke("obtieneCatalogoIataInternacional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // First result cast to Guia array, possibly null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void obtieneCatalogoIataInternacionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            // No-state overload.
            this.obtieneCatalogoIataInternacionalAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <remarks/>
        public void obtieneCatalogoIataInternacionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // One delegate per proxy, created lazily.
            if ((this.obtieneCatalogoIataInternacionalOperationCompleted == null)) {
                this.obtieneCatalogoIataInternacionalOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoIataInternacionalOperationCompleted);
            }
            // The operation name string must match obtieneCatalogoIataInternacional exactly.
            this.InvokeAsync("obtieneCatalogoIataInternacional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneCatalogoIataInternacionalOperationCompleted, userState);
        }
        
        /// <summary>
        /// Converts and re-raises the completion for subscribers.
        /// </summary>
        private void OnobtieneCatalogoIataInternacionalOperationCompleted(object arg) {
            if ((this.obtieneCatalogoIataInternacionalCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The four base-class values are passed through unchanged.
                this.obtieneCatalogoIataInternacionalCompleted(this, new obtieneCatalogoIataInternacionalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaSucursalesOcurre", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaSucursalesOcurre([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends PIN, idUsuario when specified, and the guias elements, blocking until the
            // reply.
            object[] results = this.Invoke("buscaSucursalesOcurre", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the reply's Guia array or null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void buscaSucursalesOcurreAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Shorthand with null userState.
            this.buscaSucursalesOcurreAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void buscaSucursalesOcurreAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazily creates the buscaSucursalesOcurre callback.
            if ((this.buscaSucursalesOcurreOperationCompleted == null)) {
                this.buscaSucursalesOcurreOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaSucursalesOcurreOperationCompleted);
            }
            // Non-blocking start. The completion arrives through
            // OnbuscaSucursalesOcurreOperationCompleted.
            this.InvokeAsync("buscaSucursalesOcurre", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaSucursalesOcurreOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises buscaSucursalesOcurreCompleted when it has a subscriber.
        /// </summary>
        private void OnbuscaSucursalesOcurreOperationCompleted(object arg) {
            if ((this.buscaSucursalesOcurreCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Forwards Results, Error, Cancelled and UserState as received.
                this.buscaSucursalesOcurreCompleted(this, new buscaSucursalesOcurreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:cierraGtx", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] cierraGtx([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking cierraGtx request with the same four-value shape as the other guias
            // operations.
            object[] results = this.Invoke("cierraGtx", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The first result is cast to the returned Guia array, and null stays null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void cierraGtxAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards to the five-argument cierraGtxAsync with a null userState, so the completed
            // handler gets no state to tell this call apart.
            this.cierraGtxAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
    }
}
