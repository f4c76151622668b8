/*
 * Sends SOAP requests to a web service and turns each reply into an array of Guia records, using
 * the SoapHttpClientProtocol base class. Each operation is exposed three ways: a blocking method
 * that calls Invoke and casts the first returned value to Guia[]; an Async overload that passes a
 * null userState on; and an Async overload that creates and caches a SendOrPostCallback once, then
 * calls InvokeAsync with it. That callback, an On...OperationCompleted method, unwraps the
 * InvokeCompletedEventArgs and raises the matching ...Completed event, which is the only way
 * asynchronous results and errors reach callers. Every operation but centrosDistribucion sends the
 * same four values in the same order: PIN, idUsuario, idUsuarioSpecified and guias. The
 * per-operation callback fields and events are the only state these methods share, apart from what
 * the base class keeps.
 */
namespace MerchantBLLWPF.wsRedPack {
    using System.Diagnostics;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    
    
    /// <remarks/>
    public partial class RedpackWS : System.Web.Services.Protocols.SoapHttpClientProtocol {
        

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:documentacionInterU", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] documentacionInterU([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Invoke finds this method by the name string, so the string must match the C# method
            // name exactly. It serializes the array in order against the method's parameters and
            // wraps them in an element in the ws.redpack.com namespace. It then posts to Url with
            // the urn:documentacionInterU SOAPAction and blocks until the reply is read. Because
            // idUsuarioSpecified is XmlIgnore'd, it acts as the serializer's presence flag:
            // idUsuario 42 with the flag true sends <idUsuario>42</idUsuario>, and with the flag
            // false no user id element is sent at all.
            object[] results = this.Invoke("documentacionInterU", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // results holds the deserialized return values, and with one "return" element index 0
            // is the array. The return element is nillable, so a nil or absent return gives null,
            // and the cast passes null through. Callers must therefore check for null as well as
            // for an empty array. A SOAP fault surfaces earlier, as a SoapException from Invoke,
            // and never reaches this line.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void documentacionInterUAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Passes null as userState, so every call started this way reports UserState null and
            // a handler cannot tell two overlapping documentacionInterU calls apart.
            this.documentacionInterUAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void documentacionInterUAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The delegate is built on the first asynchronous call only and kept in the field, so
            // later calls reuse one instance instead of allocating a new callback each time.
            if ((this.documentacionInterUOperationCompleted == null)) {
                this.documentacionInterUOperationCompleted = new System.Threading.SendOrPostCallback(this.OndocumentacionInterUOperationCompleted);
            }
            // InvokeAsync returns at once while the request runs in the background. When the
            // request ends, the base class posts the cached callback through the synchronization
            // context captured here, so a call started on the WPF UI thread gets its Completed
            // event on that thread. userState comes back in the event args and can be passed to
            // CancelAsync to cancel this particular call.
            this.InvokeAsync("documentacionInterU", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.documentacionInterUOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs on the captured context after the call succeeds, fails or is cancelled. arg is the
        /// InvokeCompletedEventArgs that the base class built for this call.
        /// </summary>
        private void OndocumentacionInterUOperationCompleted(object arg) {
            // With no subscriber, the outcome is dropped silently, errors included. A caller that
            // starts the call without handling documentacionInterUCompleted never learns whether
            // it worked.
            if ((this.documentacionInterUCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState are copied into the operation's own args
                // type. On failure the exception sits in Error instead of being thrown, so
                // handlers must test Error and Cancelled before using the reply.
                this.documentacionInterUCompleted(this, new documentacionInterUCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:circuitoAgregaEmbarqueRecepcion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] circuitoAgregaEmbarqueRecepcion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends urn:circuitoAgregaEmbarqueRecepcion with the same four values. The guias array
            // is flattened by its XmlElement attribute: three records become three sibling <guias>
            // elements with no wrapper element around them.
            object[] results = this.Invoke("circuitoAgregaEmbarqueRecepcion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The reply is read the same way as every other operation here: index 0 is the
            // deserialized "return" array, and it may be null when the service answers with a nil
            // element.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void circuitoAgregaEmbarqueRecepcionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with userState null, so completion handlers for this operation see
            // UserState null for calls started through this overload.
            this.circuitoAgregaEmbarqueRecepcionAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void circuitoAgregaEmbarqueRecepcionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Creates the callback lazily, once per client instance. The field is tested and set
            // without a lock, so the first calls from two threads may each create a delegate, and
            // the last assignment wins.
            if ((this.circuitoAgregaEmbarqueRecepcionOperationCompleted == null)) {
                this.circuitoAgregaEmbarqueRecepcionOperationCompleted = new System.Threading.SendOrPostCallback(this.OncircuitoAgregaEmbarqueRecepcionOperationCompleted);
            }
            // Starts the call without blocking. The callback above runs when the reply arrives, on
            // the context captured at this point.
            this.InvokeAsync("circuitoAgregaEmbarqueRecepcion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.circuitoAgregaEmbarqueRecepcionOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for circuitoAgregaEmbarqueRecepcion. The base class invokes it only
        /// through the callback stored above.
        /// </summary>
        private void OncircuitoAgregaEmbarqueRecepcionOperationCompleted(object arg) {
            // Skipped when nothing subscribes to circuitoAgregaEmbarqueRecepcionCompleted, and the
            // reply or error is then lost.
            if ((this.circuitoAgregaEmbarqueRecepcionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Wraps the base-class outcome in the operation-specific args type and raises the
                // event with this client as sender.
                this.circuitoAgregaEmbarqueRecepcionCompleted(this, new circuitoAgregaEmbarqueRecepcionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:verificacionCircuitos", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] verificacionCircuitos([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Same request shape as the calls above, under the urn:verificacionCircuitos action. A
            // null PIN is sent as an element marked xsi:nil because the parameter is nillable, not
            // left out.
            object[] results = this.Invoke("verificacionCircuitos", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the first reply value as Guia[], or null when the return element is nil or
            // missing.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void verificacionCircuitosAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Convenience overload that supplies a null userState.
            this.verificacionCircuitosAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void verificacionCircuitosAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The cached delegate means repeated verificacionCircuitosAsync calls share one
            // callback. Each call's own state travels in userState, not in the delegate.
            if ((this.verificacionCircuitosOperationCompleted == null)) {
                this.verificacionCircuitosOperationCompleted = new System.Threading.SendOrPostCallback(this.OnverificacionCircuitosOperationCompleted);
            }
            // Background request, with completion posted back through the cached callback.
            this.InvokeAsync("verificacionCircuitos", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.verificacionCircuitosOperationCompleted, userState);
        }
        
        /// <summary>
        /// Called by the base class once the verificacionCircuitos call finishes in any way.
        /// </summary>
        private void OnverificacionCircuitosOperationCompleted(object arg) {
            // No handler attached means the result is discarded here.
            if ((this.verificacionCircuitosCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises verificacionCircuitosCompleted with the reply, error, cancellation flag
                // and caller state from this call.
                this.verificacionCircuitosCompleted(this, new verificacionCircuitosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneSucursales", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneSucursales([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends urn:obtieneSucursales. Like every operation taking guias, the records travel
            // as input, and what comes back is a separate array built from the reply.
            object[] results = this.Invoke("obtieneSucursales", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // A nil reply yields null rather than an empty array.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void obtieneSucursalesAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Delegates with userState null.
            this.obtieneSucursalesAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void obtieneSucursalesAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Builds the obtieneSucursales callback on first use only.
            if ((this.obtieneSucursalesOperationCompleted == null)) {
                this.obtieneSucursalesOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneSucursalesOperationCompleted);
            }
            // Returns immediately, and the outcome arrives later through
            // obtieneSucursalesCompleted.
            this.InvokeAsync("obtieneSucursales", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.obtieneSucursalesOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs on the synchronization context that was current when the asynchronous call began.
        /// </summary>
        private void OnobtieneSucursalesOperationCompleted(object arg) {
            // Without a subscriber, nothing further happens.
            if ((this.obtieneSucursalesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Hands the copied outcome to subscribers, with this client instance as the
                // sender.
                this.obtieneSucursalesCompleted(this, new obtieneSucursalesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:recuperaPasswordRB", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] recuperaPasswordRB([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends urn:recuperaPasswordRB with PIN, the optional user id and the guias array.
            // Setting idUsuarioSpecified to false drops the id from the request whatever idUsuario
            // holds.
            object[] results = this.Invoke("recuperaPasswordRB", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Casts the first reply value. Null comes through unchanged when the service returns
            // nil.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void recuperaPasswordRBAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Passes null as userState to the full overload.
            this.recuperaPasswordRBAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void recuperaPasswordRBAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazily creates and caches the recuperaPasswordRB callback.
            if ((this.recuperaPasswordRBOperationCompleted == null)) {
                this.recuperaPasswordRBOperationCompleted = new System.Threading.SendOrPostCallback(this.OnrecuperaPasswordRBOperationCompleted);
            }
            // Queues the request, and completion flows to the callback cached above.
            this.InvokeAsync("recuperaPasswordRB", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.recuperaPasswordRBOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion entry point for recuperaPasswordRB.
        /// </summary>
        private void OnrecuperaPasswordRBOperationCompleted(object arg) {
            // An unsubscribed event causes both the reply and any exception to be dropped.
            if ((this.recuperaPasswordRBCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error carries any SoapException or WebException from the call, instead of it
                // being thrown.
                this.recuperaPasswordRBCompleted(this, new recuperaPasswordRBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:predocumentacion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] predocumentacion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends urn:predocumentacion. Invoke blocks the calling thread for the whole round
            // trip, so calling this from the WPF UI thread freezes the window until the reply or a
            // timeout.
            object[] results = this.Invoke("predocumentacion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The first reply value, as Guia[], or null for a nil return.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void predocumentacionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Supplies a null userState.
            this.predocumentacionAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void predocumentacionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Caches the predocumentacion completion delegate the first time it is needed.
            if ((this.predocumentacionOperationCompleted == null)) {
                this.predocumentacionOperationCompleted = new System.Threading.SendOrPostCallback(this.OnpredocumentacionOperationCompleted);
            }
            // Non-blocking variant, suited to the UI thread because completion is posted back to
            // that thread's context.
            this.InvokeAsync("predocumentacion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.predocumentacionOperationCompleted, userState);
        }
        
        /// <summary>
        /// Invoked when the predocumentacion call completes, fails or is cancelled.
        /// </summary>
        private void OnpredocumentacionOperationCompleted(object arg) {
            // Returns without doing anything if no handler is attached.
            if ((this.predocumentacionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises predocumentacionCompleted with the outcome of this call.
                this.predocumentacionCompleted(this, new predocumentacionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:rastreoPorReferencia", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] rastreoPorReferencia([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends urn:rastreoPorReferencia with the same parameter list and binding as the other
            // guias-based calls.
            object[] results = this.Invoke("rastreoPorReferencia", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Null is possible here when the reply's return element is nil.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void rastreoPorReferenciaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Overload without caller state; UserState will be null in the event.
            this.rastreoPorReferenciaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void rastreoPorReferenciaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // One callback instance is created per client and reused afterwards.
            if ((this.rastreoPorReferenciaOperationCompleted == null)) {
                this.rastreoPorReferenciaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnrastreoPorReferenciaOperationCompleted);
            }
            // Starts rastreoPorReferencia in the background.
            this.InvokeAsync("rastreoPorReferencia", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.rastreoPorReferenciaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for rastreoPorReferencia.
        /// </summary>
        private void OnrastreoPorReferenciaOperationCompleted(object arg) {
            // Nothing is reported when no one subscribes.
            if ((this.rastreoPorReferenciaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Passes the outcome on through rastreoPorReferenciaCompleted.
                this.rastreoPorReferenciaCompleted(this, new rastreoPorReferenciaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaMatchCICGuiaUSPS", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaMatchCICGuiaUSPS([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends urn:buscaMatchCICGuiaUSPS. The operation name string is also the lookup key
            // Invoke uses for this method's serialization metadata.
            object[] results = this.Invoke("buscaMatchCICGuiaUSPS", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns index 0 of the deserialized reply as Guia[], possibly null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void buscaMatchCICGuiaUSPSAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with a null userState.
            this.buscaMatchCICGuiaUSPSAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void buscaMatchCICGuiaUSPSAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Creates the buscaMatchCICGuiaUSPS callback once.
            if ((this.buscaMatchCICGuiaUSPSOperationCompleted == null)) {
                this.buscaMatchCICGuiaUSPSOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaMatchCICGuiaUSPSOperationCompleted);
            }
            // Asynchronous send, with its result delivered through the cached callback.
            this.InvokeAsync("buscaMatchCICGuiaUSPS", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaMatchCICGuiaUSPSOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs after buscaMatchCICGuiaUSPS finishes.
        /// </summary>
        private void OnbuscaMatchCICGuiaUSPSOperationCompleted(object arg) {
            // An absent subscriber means the outcome is discarded.
            if ((this.buscaMatchCICGuiaUSPSCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises the operation's completed event with the copied outcome.
                this.buscaMatchCICGuiaUSPSCompleted(this, new buscaMatchCICGuiaUSPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtenerPruebaDeEntrega", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtenerPruebaDeEntrega([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends urn:obtenerPruebaDeEntrega, blocking until the response is parsed or an
            // exception is thrown.
            object[] results = this.Invoke("obtenerPruebaDeEntrega", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // First reply value, cast to Guia[], or null when the return is nil.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void obtenerPruebaDeEntregaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Passes null userState on.
            this.obtenerPruebaDeEntregaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void obtenerPruebaDeEntregaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazily builds the obtenerPruebaDeEntrega callback.
            if ((this.obtenerPruebaDeEntregaOperationCompleted == null)) {
                this.obtenerPruebaDeEntregaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtenerPruebaDeEntregaOperationCompleted);
            }
            // Starts the request without waiting for it.
            this.InvokeAsync("obtenerPruebaDeEntrega", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.obtenerPruebaDeEntregaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for obtenerPruebaDeEntrega.
        /// </summary>
        private void OnobtenerPruebaDeEntregaOperationCompleted(object arg) {
            // Ignored when nothing listens for the event.
            if ((this.obtenerPruebaDeEntregaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Delivers the outcome to obtenerPruebaDeEntregaCompleted subscribers.
                this.obtenerPruebaDeEntregaCompleted(this, new obtenerPruebaDeEntregaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:BuscaGuiaInterManifiestoIne", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] BuscaGuiaInterManifiestoIne([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends urn:BuscaGuiaInterManifiestoIne. Unlike the other names, it starts with a
            // capital letter, and the string must keep that case to match the method.
            object[] results = this.Invoke("BuscaGuiaInterManifiestoIne", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Casts the first returned value, and null is returned for a nil reply.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void BuscaGuiaInterManifiestoIneAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Supplies null as userState.
            this.BuscaGuiaInterManifiestoIneAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void BuscaGuiaInterManifiestoIneAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Caches the callback for BuscaGuiaInterManifiestoIne on first use.
            if ((this.BuscaGuiaInterManifiestoIneOperationCompleted == null)) {
                this.BuscaGuiaInterManifiestoIneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnBuscaGuiaInterManifiestoIneOperationCompleted);
            }
            // Background call, with completion routed to the cached delegate.
            this.InvokeAsync("BuscaGuiaInterManifiestoIne", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.BuscaGuiaInterManifiestoIneOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs when the BuscaGuiaInterManifiestoIne call ends.
        /// </summary>
        private void OnBuscaGuiaInterManifiestoIneOperationCompleted(object arg) {
            // Drops the result if the event has no handler.
            if ((this.BuscaGuiaInterManifiestoIneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises BuscaGuiaInterManifiestoIneCompleted with the call's outcome.
                this.BuscaGuiaInterManifiestoIneCompleted(this, new BuscaGuiaInterManifiestoIneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:guardaManifiestoINE", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] guardaManifiestoINE([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends urn:guardaManifiestoINE with the standard four parameters.
            object[] results = this.Invoke("guardaManifiestoINE", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the reply array, or null for a nil return element.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void guardaManifiestoINEAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with a null userState.
            this.guardaManifiestoINEAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void guardaManifiestoINEAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Builds the guardaManifiestoINE callback once and reuses it.
            if ((this.guardaManifiestoINEOperationCompleted == null)) {
                this.guardaManifiestoINEOperationCompleted = new System.Threading.SendOrPostCallback(this.OnguardaManifiestoINEOperationCompleted);
            }
            // Queues the request, and completion is posted to the captured context.
            this.InvokeAsync("guardaManifiestoINE", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.guardaManifiestoINEOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for guardaManifiestoINE.
        /// </summary>
        private void OnguardaManifiestoINEOperationCompleted(object arg) {
            // No subscriber means no notification, even on error.
            if ((this.guardaManifiestoINECompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises the completed event with results, error, cancellation flag and caller
                // state.
                this.guardaManifiestoINECompleted(this, new guardaManifiestoINECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:solicitaGtx", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] solicitaGtx([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends urn:solicitaGtx using the same wrapped, literal binding as the other
            // operations.
            object[] results = this.Invoke("solicitaGtx", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // First reply value as Guia[], or null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void solicitaGtxAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Passes null userState.
            this.solicitaGtxAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void solicitaGtxAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazily creates the solicitaGtx callback.
            if ((this.solicitaGtxOperationCompleted == null)) {
                this.solicitaGtxOperationCompleted = new System.Threading.SendOrPostCallback(this.OnsolicitaGtxOperationCompleted);
            }
            // Starts the asynchronous request.
            this.InvokeAsync("solicitaGtx", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.solicitaGtxOperationCompleted, userState);
        }
        
        /// <summary>
        /// Called when solicitaGtx completes.
        /// </summary>
        private void OnsolicitaGtxOperationCompleted(object arg) {
            // Discards the outcome when nothing is subscribed.
            if ((this.solicitaGtxCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Notifies solicitaGtxCompleted subscribers.
                this.solicitaGtxCompleted(this, new solicitaGtxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaGuiaInterRpk", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaGuiaInterRpk([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends urn:buscaGuiaInterRpk with PIN, user id, presence flag and guias.
            object[] results = this.Invoke("buscaGuiaInterRpk", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Casts index 0 of the reply, which may be null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void buscaGuiaInterRpkAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with userState null.
            this.buscaGuiaInterRpkAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void buscaGuiaInterRpkAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Caches the buscaGuiaInterRpk callback on first use.
            if ((this.buscaGuiaInterRpkOperationCompleted == null)) {
                this.buscaGuiaInterRpkOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaGuiaInterRpkOperationCompleted);
            }
            // Non-blocking send, with the result delivered via the cached callback.
            this.InvokeAsync("buscaGuiaInterRpk", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaGuiaInterRpkOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for buscaGuiaInterRpk.
        /// </summary>
        private void OnbuscaGuiaInterRpkOperationCompleted(object arg) {
            // Returns silently without a subscriber.
            if ((this.buscaGuiaInterRpkCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises buscaGuiaInterRpkCompleted with the copied outcome.
                this.buscaGuiaInterRpkCompleted(this, new buscaGuiaInterRpkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:centrosDistribucion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] centrosDistribucion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // The only operation here with no guias parameter: the request carries just PIN and
            // the optional user id, so with idUsuarioSpecified false the wrapper element holds
            // only PIN.
            object[] results = this.Invoke("centrosDistribucion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // Reads the reply the same way as the other operations: index 0 as Guia[], or null for
            // a nil return.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void centrosDistribucionAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            // Passes null userState to the three-value overload.
            this.centrosDistribucionAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <remarks/>
        public void centrosDistribucionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // Lazily builds the centrosDistribucion callback.
            if ((this.centrosDistribucionOperationCompleted == null)) {
                this.centrosDistribucionOperationCompleted = new System.Threading.SendOrPostCallback(this.OncentrosDistribucionOperationCompleted);
            }
            // The argument array has three entries to match this method's three parameters, unlike
            // the four used by the other operations.
            this.InvokeAsync("centrosDistribucion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.centrosDistribucionOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for centrosDistribucion.
        /// </summary>
        private void OncentrosDistribucionOperationCompleted(object arg) {
            // Nothing is reported when no handler is attached.
            if ((this.centrosDistribucionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises centrosDistribucionCompleted with the outcome.
                this.centrosDistribucionCompleted(this, new centrosDistribucionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaUnidadNombre", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaUnidadNombre([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends urn:buscaUnidadNombre with the standard four parameters and blocks until the
            // reply is parsed.
            object[] results = this.Invoke("buscaUnidadNombre", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the first reply value as Guia[], or null when the return is nil.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void buscaUnidadNombreAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Passes null as userState to the five-parameter overload, so completion handlers see
            // UserState null for calls made through here.
            this.buscaUnidadNombreAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
    }
}
