/*
 * Exposes remote SOAP operations as client methods, each sending a PIN and a user id, and usually
 * a Guia array, and getting a Guia array back. The blocking form packs its arguments, in
 * declaration order, into an object array for Invoke, which writes a wrapped document/literal
 * request and returns the deserialized reply, whose first element is cast to Guia[]. The
 * asynchronous form has a short overload that forwards a null user state and a full overload that
 * caches a SendOrPostCallback in a per-operation field, then starts InvokeAsync. That callback
 * later raises the operation's Completed event, so subscribers must attach before the call.
 */
using System.ComponentModel;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

namespace MerchantBLLWPF.wsRedPack {
    public partial class RedpackWS : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        /// <summary>
        /// The first argument is the SOAPAction header value. With Wrapped style the request body
        /// is one element named after the method, holding PIN, idUsuario and the guias elements as
        /// children, and the reply's children are read back from the response namespace given here.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:solicitudRecoleccionCF", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] solicitudRecoleccionCF([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Invoke finds this method's serialization metadata by the name passed here, so the
            // string must match the method name exactly and the array must follow the parameter
            // order. idUsuarioSpecified is XmlIgnore, so it is not written as an element; it
            // decides whether idUsuario is written at all. With idUsuario 42 and
            // idUsuarioSpecified false, no idUsuario element is sent.
            object[] results = this.Invoke("solicitudRecoleccionCF", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Index 0 is the deserialized return value. A SOAP fault never reaches this line
            // because Invoke throws a SoapException instead. A null result passes through the cast
            // as null.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// A null userState leaves the call without a state object to match in the completion event
        /// or to hand to CancelAsync.
        /// </summary>
        public void solicitudRecoleccionCFAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.solicitudRecoleccionCFAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <summary>
        /// A non-null userState must differ from that of every call still pending on this instance,
        /// or InvokeAsync throws ArgumentException. The same object comes back as UserState in the
        /// completion event.
        /// </summary>
        public void solicitudRecoleccionCFAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The callback delegate is built on the first asynchronous call and reused by later
            // calls of this operation on the same proxy.
            if ((this.solicitudRecoleccionCFOperationCompleted == null)) {
                this.solicitudRecoleccionCFOperationCompleted = new System.Threading.SendOrPostCallback(this.OnsolicitudRecoleccionCFOperationCompleted);
            }
            // InvokeAsync returns without waiting for the reply. The completion is posted through
            // the synchronization context current at this call, so a call started on the WPF
            // dispatcher thread gets its Completed event on that thread.
            this.InvokeAsync("solicitudRecoleccionCF", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.solicitudRecoleccionCFOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs in the captured context once the request has finished, failed or been cancelled.
        /// </summary>
        private void OnsolicitudRecoleccionCFOperationCompleted(object arg) {
            // With no subscriber the reply, including any error, is dropped without notice, so
            // handlers must be attached before solicitudRecoleccionCFAsync is called.
            if ((this.solicitudRecoleccionCFCompleted != null)) {
                // The cast holds because InvokeAsync hands its callback an
                // InvokeCompletedEventArgs.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The whole Results array is passed on, not just index 0. On failure or
                // cancellation, Error or Cancelled is set, and handlers should check those before
                // reading a result.
                this.solicitudRecoleccionCFCompleted(this, new solicitudRecoleccionCFCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Request and reply have the same shape as solicitudRecoleccionCF; only the SOAPAction
        /// value and the wrapper element name differ.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:generaGuiaElectronicaTransaccional", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] generaGuiaElectronicaTransaccional([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // guias uses XmlElement rather than an array wrapper, so each Guia is written as its
            // own sibling guias element; an empty array contributes no elements.
            object[] results = this.Invoke("generaGuiaElectronicaTransaccional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The returned Guia objects are new instances built from the reply; the guias passed
            // in are not updated by this call.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Equivalent to calling the full overload with a null user state.
        /// </summary>
        public void generaGuiaElectronicaTransaccionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.generaGuiaElectronicaTransaccionalAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        public void generaGuiaElectronicaTransaccionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Null only until the first asynchronous call of this operation on this instance.
            if ((this.generaGuiaElectronicaTransaccionalOperationCompleted == null)) {
                this.generaGuiaElectronicaTransaccionalOperationCompleted = new System.Threading.SendOrPostCallback(this.OngeneraGuiaElectronicaTransaccionalOperationCompleted);
            }
            // The argument array must mirror the synchronous method's parameter order, because
            // InvokeAsync serializes it against that method's metadata.
            this.InvokeAsync("generaGuiaElectronicaTransaccional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.generaGuiaElectronicaTransaccionalOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion callback for generaGuiaElectronicaTransaccionalAsync, reached through the
        /// cached delegate.
        /// </summary>
        private void OngeneraGuiaElectronicaTransaccionalOperationCompleted(object arg) {
            if ((this.generaGuiaElectronicaTransaccionalCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // A failed call surfaces only through the Error of these event args, not as an
                // exception thrown to whoever called the Async method.
                this.generaGuiaElectronicaTransaccionalCompleted(this, new generaGuiaElectronicaTransaccionalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Same binding settings as the others, but there is no guias parameter, so the request
        /// element holds only PIN and, when specified, idUsuario.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoSucursales", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoSucursales([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // Three items for three parameters. A parameter added to the signature but not added
            // here in the same position would misalign what gets serialized.
            object[] results = this.Invoke("obtieneCatalogoSucursales", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // Still read as Guia[] from the return elements even though no Guia is sent.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null user state.
        /// </summary>
        public void obtieneCatalogoSucursalesAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            this.obtieneCatalogoSucursalesAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <summary>
        /// Unlike the guias operations, this overload takes no array, so its argument list is one
        /// shorter.
        /// </summary>
        public void obtieneCatalogoSucursalesAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // Each proxy instance creates and keeps its own delegate for this operation.
            if ((this.obtieneCatalogoSucursalesOperationCompleted == null)) {
                this.obtieneCatalogoSucursalesOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoSucursalesOperationCompleted);
            }
            // userState travels beside the request for the completion event; it is not part of the
            // SOAP message.
            this.InvokeAsync("obtieneCatalogoSucursales", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneCatalogoSucursalesOperationCompleted, userState);
        }
        
        private void OnobtieneCatalogoSucursalesOperationCompleted(object arg) {
            // The event-args object is only built when someone is listening.
            if ((this.obtieneCatalogoSucursalesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState are passed over unchanged from the
                // invoke args.
                this.obtieneCatalogoSucursalesCompleted(this, new obtieneCatalogoSucursalesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// PIN is nullable on the wire: a null PIN is sent as an element marked xsi:nil instead of
        /// being left out.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtenerFormatoDeImpresion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtenerFormatoDeImpresion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // PIN and guias go out as given. Nothing here checks them, so empty or null values are
            // left for the remote side to handle.
            object[] results = this.Invoke("obtenerFormatoDeImpresion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // This blocking call holds the calling thread until the reply arrives or the proxy's
            // Timeout elapses, so calling it on the WPF dispatcher thread freezes the UI for that
            // time.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Overload without a state object.
        /// </summary>
        public void obtenerFormatoDeImpresionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.obtenerFormatoDeImpresionAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        public void obtenerFormatoDeImpresionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Checked on every call so the field is filled no matter which overload starts the
            // operation first.
            if ((this.obtenerFormatoDeImpresionOperationCompleted == null)) {
                this.obtenerFormatoDeImpresionOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtenerFormatoDeImpresionOperationCompleted);
            }
            // Starts the request and returns; the reply is handled later by
            // OnobtenerFormatoDeImpresionOperationCompleted.
            this.InvokeAsync("obtenerFormatoDeImpresion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.obtenerFormatoDeImpresionOperationCompleted, userState);
        }
        
        /// <summary>
        /// Receives the object that InvokeAsync posts on completion.
        /// </summary>
        private void OnobtenerFormatoDeImpresionOperationCompleted(object arg) {
            if ((this.obtenerFormatoDeImpresionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Wraps the outcome in this operation's own event-args type before raising the
                // event.
                this.obtenerFormatoDeImpresionCompleted(this, new obtenerFormatoDeImpresionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The second operation without guias; the request carries only PIN and idUsuario, and the
        /// reply is still read into a Guia array.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoDestinosLTL", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoDestinosLTL([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // No guias entry, so the array has three items in the order PIN, idUsuario,
            // idUsuarioSpecified.
            object[] results = this.Invoke("obtieneCatalogoDestinosLTL", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // Returns the deserialized array, or null if the reply held no return value.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Short overload that passes no user state.
        /// </summary>
        public void obtieneCatalogoDestinosLTLAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            this.obtieneCatalogoDestinosLTLAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        public void obtieneCatalogoDestinosLTLAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // First use of this operation on the instance creates the callback; later calls skip
            // this branch.
            if ((this.obtieneCatalogoDestinosLTLOperationCompleted == null)) {
                this.obtieneCatalogoDestinosLTLOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoDestinosLTLOperationCompleted);
            }
            // idUsuarioSpecified affects the asynchronous request the same way: false leaves
            // idUsuario out of the message.
            this.InvokeAsync("obtieneCatalogoDestinosLTL", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneCatalogoDestinosLTLOperationCompleted, userState);
        }
        
        /// <summary>
        /// Invoked by the framework after the LTL destination request completes.
        /// </summary>
        private void OnobtieneCatalogoDestinosLTLOperationCompleted(object arg) {
            if ((this.obtieneCatalogoDestinosLTLCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Subscribers receive the proxy itself as sender.
                this.obtieneCatalogoDestinosLTLCompleted(this, new obtieneCatalogoDestinosLTLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Another four-parameter operation with the shared namespaces; its SOAPAction is
        /// documentacionGuiaPalex.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:documentacionGuiaPalex", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] documentacionGuiaPalex([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // The method name string is what Invoke resolves. Renaming the method without changing
            // this string, or the reverse, breaks the call at run time.
            object[] results = this.Invoke("documentacionGuiaPalex", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // A reply with no return elements leaves null here, so callers should test for null
            // before indexing.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Passes null as userState.
        /// </summary>
        public void documentacionGuiaPalexAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.documentacionGuiaPalexAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        public void documentacionGuiaPalexAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The field and the event are per operation, so completions of different operations
            // never share a callback.
            if ((this.documentacionGuiaPalexOperationCompleted == null)) {
                this.documentacionGuiaPalexOperationCompleted = new System.Threading.SendOrPostCallback(this.OndocumentacionGuiaPalexOperationCompleted);
            }
            // Any exception raised while sending or reading is caught by the framework and
            // delivered later as Error instead of thrown here.
            this.InvokeAsync("documentacionGuiaPalex", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.documentacionGuiaPalexOperationCompleted, userState);
        }
        
        /// <summary>
        /// Callback bound to documentacionGuiaPalexOperationCompleted.
        /// </summary>
        private void OndocumentacionGuiaPalexOperationCompleted(object arg) {
            if ((this.documentacionGuiaPalexCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Forwards cancellation state too, so a CancelAsync call with the matching
                // userState shows up as Cancelled in the event.
                this.documentacionGuiaPalexCompleted(this, new documentacionGuiaPalexCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Bank-reference operation with the same request layout as the other guias calls.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:generaReferenciaBancaria", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] generaReferenciaBancaria([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Objects are boxed into the array; the serializer writes idUsuario using its int
            // value.
            object[] results = this.Invoke("generaReferenciaBancaria", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The cast fails with InvalidCastException only if index 0 is not a Guia array.
            // Because the return type is declared as Guia[], the serializer produces that type.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Convenience overload for callers that track no state.
        /// </summary>
        public void generaReferenciaBancariaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.generaReferenciaBancariaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        public void generaReferenciaBancariaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The delegate is created lazily; until then the field is null.
            if ((this.generaReferenciaBancariaOperationCompleted == null)) {
                this.generaReferenciaBancariaOperationCompleted = new System.Threading.SendOrPostCallback(this.OngeneraReferenciaBancariaOperationCompleted);
            }
            // The call is tracked under userState until its completion runs, which is why two
            // pending calls cannot share a non-null state object.
            this.InvokeAsync("generaReferenciaBancaria", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.generaReferenciaBancariaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Reached in the captured synchronization context, not on the network thread.
        /// </summary>
        private void OngeneraReferenciaBancariaOperationCompleted(object arg) {
            if ((this.generaReferenciaBancariaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Invokes the event directly, so any exception thrown by a subscriber propagates
                // out of this callback.
                this.generaReferenciaBancariaCompleted(this, new generaReferenciaBancariaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Situation-update operation; its action string and wrapper element are
        /// actualizacionSituaciones.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:actualizacionSituaciones", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] actualizacionSituaciones([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Every guias element is serialized from the Guia objects as they are at this moment;
            // later changes to them do not affect the sent request.
            object[] results = this.Invoke("actualizacionSituaciones", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Index 0 is the only result this wrapped operation defines.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Forwards to the full overload without state.
        /// </summary>
        public void actualizacionSituacionesAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.actualizacionSituacionesAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        public void actualizacionSituacionesAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The same lazy-initialisation rule as every other operation here.
            if ((this.actualizacionSituacionesOperationCompleted == null)) {
                this.actualizacionSituacionesOperationCompleted = new System.Threading.SendOrPostCallback(this.OnactualizacionSituacionesOperationCompleted);
            }
            // Asynchronous request with the same four arguments as the blocking call.
            this.InvokeAsync("actualizacionSituaciones", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.actualizacionSituacionesOperationCompleted, userState);
        }
        
        /// <summary>
        /// Callback for actualizacionSituacionesAsync.
        /// </summary>
        private void OnactualizacionSituacionesOperationCompleted(object arg) {
            if ((this.actualizacionSituacionesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error is non-null when the call failed, and Results is then not meaningful.
                this.actualizacionSituacionesCompleted(this, new actualizacionSituacionesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Tracking operation with the same wrapped literal layout.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:rastreoAvanzadoFront", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] rastreoAvanzadoFront([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // The blocking request for rastreoAvanzadoFront; the reply is read from return
            // elements in the response namespace.
            object[] results = this.Invoke("rastreoAvanzadoFront", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Null-safe cast: a missing result becomes null, not an exception.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Passes null userState.
        /// </summary>
        public void rastreoAvanzadoFrontAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.rastreoAvanzadoFrontAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        public void rastreoAvanzadoFrontAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Cached so that each call reuses one callback instead of creating a new delegate.
            if ((this.rastreoAvanzadoFrontOperationCompleted == null)) {
                this.rastreoAvanzadoFrontOperationCompleted = new System.Threading.SendOrPostCallback(this.OnrastreoAvanzadoFrontOperationCompleted);
            }
            // A later reply for this call raises rastreoAvanzadoFrontCompleted with whatever
            // userState was given here.
            this.InvokeAsync("rastreoAvanzadoFront", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.rastreoAvanzadoFrontOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion path for the tracking request.
        /// </summary>
        private void OnrastreoAvanzadoFrontOperationCompleted(object arg) {
            if ((this.rastreoAvanzadoFrontCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Sender is this proxy instance, so one handler can serve several proxies by
                // checking sender.
                this.rastreoAvanzadoFrontCompleted(this, new rastreoAvanzadoFrontCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// User-validation operation; like the others, it sends guias alongside PIN and idUsuario.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:validaUsuarioRadar", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] validaUsuarioRadar([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends PIN, the optional idUsuario and the guias elements as one wrapped request.
            object[] results = this.Invoke("validaUsuarioRadar", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The validation outcome comes back in the same Guia array form as every other
            // operation here.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Forwarder with null user state.
        /// </summary>
        public void validaUsuarioRadarAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.validaUsuarioRadarAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        public void validaUsuarioRadarAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Null until the first asynchronous validation call on this instance.
            if ((this.validaUsuarioRadarOperationCompleted == null)) {
                this.validaUsuarioRadarOperationCompleted = new System.Threading.SendOrPostCallback(this.OnvalidaUsuarioRadarOperationCompleted);
            }
            // Returns immediately; the validation result is only available in
            // validaUsuarioRadarCompleted.
            this.InvokeAsync("validaUsuarioRadar", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.validaUsuarioRadarOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs after InvokeAsync finishes the validation request.
        /// </summary>
        private void OnvalidaUsuarioRadarOperationCompleted(object arg) {
            if ((this.validaUsuarioRadarCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Unsubscribed handlers miss this result; the event fires once per completed call.
                this.validaUsuarioRadarCompleted(this, new validaUsuarioRadarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Distribution-circuit operation with the shared binding settings.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:sucursalesDistribucionCircuito", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] sucursalesDistribucionCircuito([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Argument order PIN, idUsuario, idUsuarioSpecified, guias must match the declared
            // parameters.
            object[] results = this.Invoke("sucursalesDistribucionCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The reply's return elements, in document order, become the array elements.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Short form without state.
        /// </summary>
        public void sucursalesDistribucionCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.sucursalesDistribucionCircuitoAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        public void sucursalesDistribucionCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Initialised once, then reused for every sucursalesDistribucionCircuitoAsync call.
            if ((this.sucursalesDistribucionCircuitoOperationCompleted == null)) {
                this.sucursalesDistribucionCircuitoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnsucursalesDistribucionCircuitoOperationCompleted);
            }
            // Sends the same four arguments asynchronously.
            this.InvokeAsync("sucursalesDistribucionCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.sucursalesDistribucionCircuitoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion callback for sucursalesDistribucionCircuitoAsync.
        /// </summary>
        private void OnsucursalesDistribucionCircuitoOperationCompleted(object arg) {
            if ((this.sucursalesDistribucionCircuitoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Copies the four completion values into the operation-specific args.
                this.sucursalesDistribucionCircuitoCompleted(this, new sucursalesDistribucionCircuitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Automatic-documentation operation; its action string is documentacionAutomatica.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:documentacionAutomatica", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] documentacionAutomatica([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Each element of guias is written as a separate guias element in the request.
            object[] results = this.Invoke("documentacionAutomatica", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // On success this returns the Guia array read from the reply.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Equivalent to passing null as userState.
        /// </summary>
        public void documentacionAutomaticaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.documentacionAutomaticaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        public void documentacionAutomaticaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The delegate is created on first use and kept in the field.
            if ((this.documentacionAutomaticaOperationCompleted == null)) {
                this.documentacionAutomaticaOperationCompleted = new System.Threading.SendOrPostCallback(this.OndocumentacionAutomaticaOperationCompleted);
            }
            // Any transport or SOAP error ends up in documentacionAutomaticaCompleted's Error, not
            // thrown to this caller.
            this.InvokeAsync("documentacionAutomatica", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.documentacionAutomaticaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler bound through documentacionAutomaticaOperationCompleted.
        /// </summary>
        private void OndocumentacionAutomaticaOperationCompleted(object arg) {
            if ((this.documentacionAutomaticaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises the event only after the null check above.
                this.documentacionAutomaticaCompleted(this, new documentacionAutomaticaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Pickup-address operation with the same layout as the other guias calls.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:direccionRecoleccionClv", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] direccionRecoleccionClv([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Name and argument order must match this method for Invoke to serialize it.
            object[] results = this.Invoke("direccionRecoleccionClv", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns index 0 of the deserialized reply as a Guia array.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Stateless overload.
        /// </summary>
        public void direccionRecoleccionClvAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.direccionRecoleccionClvAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        public void direccionRecoleccionClvAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Filled on first use; later calls reuse the same delegate.
            if ((this.direccionRecoleccionClvOperationCompleted == null)) {
                this.direccionRecoleccionClvOperationCompleted = new System.Threading.SendOrPostCallback(this.OndireccionRecoleccionClvOperationCompleted);
            }
            // userState, if non-null, must be unique among pending calls on this proxy.
            this.InvokeAsync("direccionRecoleccionClv", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.direccionRecoleccionClvOperationCompleted, userState);
        }
        
        /// <summary>
        /// Callback for direccionRecoleccionClvAsync.
        /// </summary>
        private void OndireccionRecoleccionClvOperationCompleted(object arg) {
            if ((this.direccionRecoleccionClvCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Delivers results, error, cancellation and state together to subscribers.
                this.direccionRecoleccionClvCompleted(this, new direccionRecoleccionClvCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Address-registration operation; its SOAPAction is altaDireccionGuiaWeb.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:altaDireccionGuiaWeb", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] altaDireccionGuiaWeb([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Serializes PIN, idUsuario (only when idUsuarioSpecified is true) and each Guia.
            object[] results = this.Invoke("altaDireccionGuiaWeb", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The last operation here, with the same null-passing cast as the rest.
            return ((Guia[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with null state.
        /// </summary>
        public void altaDireccionGuiaWebAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            this.altaDireccionGuiaWebAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        public void altaDireccionGuiaWebAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazy creation of this operation's completion callback.
            if ((this.altaDireccionGuiaWebOperationCompleted == null)) {
                this.altaDireccionGuiaWebOperationCompleted = new System.Threading.SendOrPostCallback(this.OnaltaDireccionGuiaWebOperationCompleted);
            }
            // Starts the asynchronous registration request and returns at once.
            this.InvokeAsync("altaDireccionGuiaWeb", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.altaDireccionGuiaWebOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for altaDireccionGuiaWebAsync.
        /// </summary>
        private void OnaltaDireccionGuiaWebOperationCompleted(object arg) {
            if ((this.altaDireccionGuiaWebCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Subscribers get the outcome here; without one, the result is discarded.
                this.altaDireccionGuiaWebCompleted(this, new altaDireccionGuiaWebCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
    }
}
