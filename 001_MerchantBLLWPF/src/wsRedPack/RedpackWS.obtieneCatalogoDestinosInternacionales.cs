/*
 * Client-side SOAP proxy members that call operations on a remote web service, each exchanging a
 * PIN, a user id and, for most operations, an array of Guia records, and getting a Guia array
 * back. Every operation comes in three forms: a blocking method that passes its arguments to the
 * base class Invoke and casts the first result; an async overload that fills in a null userState;
 * and a full async overload that creates a completion delegate once, then starts InvokeAsync. When
 * the async call ends, the base class calls the matching private On...Completed method. That
 * method wraps the outcome in a typed event-args object and raises the operation's Completed event
 * if anyone subscribed.
 */
namespace MerchantBLLWPF.wsRedPack {
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;

    public partial class RedpackWS : System.Web.Services.Protocols.SoapHttpClientProtocol {

        /// <summary>
        /// Completion callback for the buscaRutaDistribucionOrigenDestino operation, following the
        /// same pattern as the other On...Completed methods below. The base class calls it once the
        /// async request ends, whether it succeeded, failed or was cancelled.
        /// </summary>
        private void OnbuscaRutaDistribucionOrigenDestinoOperationCompleted(object arg) {
            // With no subscriber the outcome is discarded here, and a failed request then goes
            // unnoticed, because nothing is rethrown.
            if ((this.buscaRutaDistribucionOrigenDestinoCompleted != null)) {
                // The base class builds this argument when the call ends. Its Results array holds
                // the deserialized return values in order, with the returned Guia array at index
                // 0.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error, Cancelled and UserState are passed on unchanged, so a handler can tell a
                // failure from a cancellation and match the event to the userState given when the
                // call started.
                this.buscaRutaDistribucionOrigenDestinoCompleted(this, new buscaRutaDistribucionOrigenDestinoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoDestinosInternacionales", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoDestinosInternacionales([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // Invoke finds the proxy method by this name and reads its SOAP attributes, so the
            // string must stay equal to the C# method name. It blocks until the response arrives,
            // and the array order must match the parameter order. idUsuarioSpecified is not sent
            // as an element itself. When it is false the idUsuario element is left out, so a call
            // with idUsuario 7 and false sends only PIN.
            object[] results = this.Invoke("obtieneCatalogoDestinosInternacionales", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // Index 0 is the "return" element. Because that element is nullable, a nil response
            // yields null rather than an empty array. A SOAP fault makes Invoke throw before this
            // line is reached, so no partial result is returned.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void obtieneCatalogoDestinosInternacionalesAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            // Convenience overload that forwards with a null userState. Completion events from
            // such calls can only be told apart by their results, not by a token.
            this.obtieneCatalogoDestinosInternacionalesAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }

        /// <remarks/>
        public void obtieneCatalogoDestinosInternacionalesAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // Lazy creation means the delegate is allocated on the first async call for this
            // operation and reused for every later one on the same proxy instance.
            if ((this.obtieneCatalogoDestinosInternacionalesOperationCompleted == null)) {
                // A SendOrPostCallback lets the base class post the completion through the
                // synchronization context captured when the call started. In a WPF app started
                // from the UI thread, the Completed event is therefore raised on that thread.
                this.obtieneCatalogoDestinosInternacionalesOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoDestinosInternacionalesOperationCompleted);
            }
            // Returns at once without waiting for the server. The argument array mirrors the
            // blocking method's order, and userState comes back in the completion event args.
            this.InvokeAsync("obtieneCatalogoDestinosInternacionales", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneCatalogoDestinosInternacionalesOperationCompleted, userState);
        }

        /// <summary>
        /// Runs when an async obtieneCatalogoDestinosInternacionales call finishes and turns the
        /// untyped outcome into a typed event for subscribers.
        /// </summary>
        private void OnobtieneCatalogoDestinosInternacionalesOperationCompleted(object arg) {
            // Without a handler the returned catalog or any error is dropped silently.
            if ((this.obtieneCatalogoDestinosInternacionalesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The typed args carry the same Results array, so a subscriber reads the Guia
                // array that the blocking overload would have returned, after checking Error and
                // Cancelled.
                this.obtieneCatalogoDestinosInternacionalesCompleted(this, new obtieneCatalogoDestinosInternacionalesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:generaMovimientoCircuito", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] generaMovimientoCircuito([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Unlike the catalog call above, this operation sends a fourth argument, guias.
            // Because it is marked with XmlElement, each array item is written as its own sibling
            // "guias" element, not wrapped in a container, so an array of two Guia objects
            // produces two guias elements after PIN and idUsuario.
            object[] results = this.Invoke("generaMovimientoCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The response is read from the same nullable "return" element, so callers must handle
            // null as well as an empty array.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void generaMovimientoCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Passes guias through untouched and uses null as the userState.
            this.generaMovimientoCircuitoAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }

        /// <remarks/>
        public void generaMovimientoCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The callback field is specific to generaMovimientoCircuito, so completions of
            // different operations never share a handler.
            if ((this.generaMovimientoCircuitoOperationCompleted == null)) {
                this.generaMovimientoCircuitoOperationCompleted = new System.Threading.SendOrPostCallback(this.OngeneraMovimientoCircuitoOperationCompleted);
            }
            // Starts the request in the background with the four arguments in declaration order.
            // Reordering them here would bind values to the wrong SOAP elements.
            this.InvokeAsync("generaMovimientoCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.generaMovimientoCircuitoOperationCompleted, userState);
        }

        /// <summary>
        /// Completion callback for generaMovimientoCircuito, invoked through the delegate created
        /// in the async overload above.
        /// </summary>
        private void OngeneraMovimientoCircuitoOperationCompleted(object arg) {
            // The event is raised only when subscribed, and nothing is stored for later retrieval.
            if ((this.generaMovimientoCircuitoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // UserState lets a caller that started several generaMovimientoCircuito calls at
                // once match each event to its request.
                this.generaMovimientoCircuitoCompleted(this, new generaMovimientoCircuitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:reporteEnImpresoraDefinida", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] reporteEnImpresoraDefinida([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Same request shape as generaMovimientoCircuito: PIN, idUsuario, the Specified flag
            // that decides whether idUsuario is sent, and the flattened guias elements. The
            // operation name string must equal this method's name for Invoke to find its SOAP
            // settings.
            object[] results = this.Invoke("reporteEnImpresoraDefinida", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the response array as deserialized, or null when the service returns a nil
            // element.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void reporteEnImpresoraDefinidaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Shorthand that starts reporteEnImpresoraDefinida without a userState token.
            this.reporteEnImpresoraDefinidaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }

        /// <remarks/>
        public void reporteEnImpresoraDefinidaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Checks and sets the per-operation callback, so only the first async call allocates
            // it.
            if ((this.reporteEnImpresoraDefinidaOperationCompleted == null)) {
                this.reporteEnImpresoraDefinidaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnreporteEnImpresoraDefinidaOperationCompleted);
            }
            // Non-blocking, and the outcome reaches the caller only through
            // reporteEnImpresoraDefinidaCompleted.
            this.InvokeAsync("reporteEnImpresoraDefinida", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.reporteEnImpresoraDefinidaOperationCompleted, userState);
        }

        /// <summary>
        /// Converts the base class outcome for reporteEnImpresoraDefinida into its typed event-args
        /// class.
        /// </summary>
        private void OnreporteEnImpresoraDefinidaOperationCompleted(object arg) {
            // With no subscriber, errors from this async call are not surfaced anywhere.
            if ((this.reporteEnImpresoraDefinidaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState are copied across in that order to the
                // typed constructor.
                this.reporteEnImpresoraDefinidaCompleted(this, new reporteEnImpresoraDefinidaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:rastreoInternacional", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] rastreoInternacional([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // rastreoInternacional uses the four-argument shape. A Guia array passed as guias is
            // serialized item by item, and a false idUsuarioSpecified omits idUsuario from the
            // request.
            object[] results = this.Invoke("rastreoInternacional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The cast succeeds for a null result as well, so a nil response comes back to the
            // caller as null.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void rastreoInternacionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with a null userState to the full overload.
            this.rastreoInternacionalAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }

        /// <remarks/>
        public void rastreoInternacionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The delegate is created once per proxy instance for rastreoInternacional and reused
            // afterwards.
            if ((this.rastreoInternacionalOperationCompleted == null)) {
                this.rastreoInternacionalOperationCompleted = new System.Threading.SendOrPostCallback(this.OnrastreoInternacionalOperationCompleted);
            }
            // Returns before the server replies, and the result is delivered to
            // OnrastreoInternacionalOperationCompleted.
            this.InvokeAsync("rastreoInternacional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.rastreoInternacionalOperationCompleted, userState);
        }

        /// <summary>
        /// Completion callback for rastreoInternacional, posted through the synchronization context
        /// captured when the call was started.
        /// </summary>
        private void OnrastreoInternacionalOperationCompleted(object arg) {
            // The outcome is raised only when a handler is attached to
            // rastreoInternacionalCompleted.
            if ((this.rastreoInternacionalCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The typed args wrap the same Results array, whose index 0 is the returned Guia
                // array.
                this.rastreoInternacionalCompleted(this, new rastreoInternacionalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:documentacionAutomaticaInternacional", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] documentacionAutomaticaInternacional([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // documentacionAutomaticaInternacional sends PIN, idUsuario (unless idUsuarioSpecified
            // is false) and the guias items. Invoke throws on a SOAP fault or transport failure
            // instead of returning.
            object[] results = this.Invoke("documentacionAutomaticaInternacional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Index 0 of results is the sole returned value for this wrapped, literal operation.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void documentacionAutomaticaInternacionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Passes a null userState, which is fine when only one such call is in flight.
            this.documentacionAutomaticaInternacionalAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }

        /// <remarks/>
        public void documentacionAutomaticaInternacionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazily creates the completion delegate for this operation, and later calls skip the
            // allocation.
            if ((this.documentacionAutomaticaInternacionalOperationCompleted == null)) {
                this.documentacionAutomaticaInternacionalOperationCompleted = new System.Threading.SendOrPostCallback(this.OndocumentacionAutomaticaInternacionalOperationCompleted);
            }
            // Starts the SOAP request asynchronously with the same argument order as the blocking
            // method.
            this.InvokeAsync("documentacionAutomaticaInternacional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.documentacionAutomaticaInternacionalOperationCompleted, userState);
        }

        /// <summary>
        /// Raised path for documentacionAutomaticaInternacional: the base class outcome is
        /// repackaged into a typed event.
        /// </summary>
        private void OndocumentacionAutomaticaInternacionalOperationCompleted(object arg) {
            // When no handler is attached, the completion is dropped.
            if ((this.documentacionAutomaticaInternacionalCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error is forwarded instead of thrown, so failures of the async form appear only
                // on the event args.
                this.documentacionAutomaticaInternacionalCompleted(this, new documentacionAutomaticaInternacionalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:cargaDistribucion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] cargaDistribucion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // cargaDistribucion shares the four-argument request shape. Each Guia in guias becomes
            // its own "guias" element inside the wrapper element named after the operation.
            object[] results = this.Invoke("cargaDistribucion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // A nil "return" element produces null here, not an empty array.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void cargaDistribucionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Null userState overload for cargaDistribucion.
            this.cargaDistribucionAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }

        /// <remarks/>
        public void cargaDistribucionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The field is shared by all async cargaDistribucion calls on this instance and is set
            // only once.
            if ((this.cargaDistribucionOperationCompleted == null)) {
                this.cargaDistribucionOperationCompleted = new System.Threading.SendOrPostCallback(this.OncargaDistribucionOperationCompleted);
            }
            // Non-blocking start, and the result comes back through cargaDistribucionCompleted.
            this.InvokeAsync("cargaDistribucion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.cargaDistribucionOperationCompleted, userState);
        }

        /// <summary>
        /// Completion callback for cargaDistribucion, called by the base class when the async
        /// request ends.
        /// </summary>
        private void OncargaDistribucionOperationCompleted(object arg) {
            // Without a subscriber the outcome and any error are discarded.
            if ((this.cargaDistribucionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The typed args keep the Results array, so subscribers read index 0 for the Guia
                // array after checking Error and Cancelled.
                this.cargaDistribucionCompleted(this, new cargaDistribucionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoClavesDEX", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoClavesDEX([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // Like obtieneCatalogoDestinosInternacionales, this operation sends only three values
            // and no guias. With idUsuarioSpecified false, only the PIN element is sent.
            object[] results = this.Invoke("obtieneCatalogoClavesDEX", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // The returned catalog arrives as a Guia array in index 0, or null for a nil response.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void obtieneCatalogoClavesDEXAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            // Forwards to the full overload with a null userState.
            this.obtieneCatalogoClavesDEXAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }

        /// <remarks/>
        public void obtieneCatalogoClavesDEXAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // Creates the obtieneCatalogoClavesDEX callback on first use only.
            if ((this.obtieneCatalogoClavesDEXOperationCompleted == null)) {
                this.obtieneCatalogoClavesDEXOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoClavesDEXOperationCompleted);
            }
            // The three-element argument array must stay in step with the blocking method's
            // parameter list.
            this.InvokeAsync("obtieneCatalogoClavesDEX", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneCatalogoClavesDEXOperationCompleted, userState);
        }

        /// <summary>
        /// Runs when an async obtieneCatalogoClavesDEX call finishes.
        /// </summary>
        private void OnobtieneCatalogoClavesDEXOperationCompleted(object arg) {
            // No handler means the catalog result is not delivered anywhere.
            if ((this.obtieneCatalogoClavesDEXCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // UserState is forwarded so concurrent catalog requests can be told apart.
                this.obtieneCatalogoClavesDEXCompleted(this, new obtieneCatalogoClavesDEXCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:conductorCircuito", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] conductorCircuito([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // conductorCircuito sends PIN, idUsuario and the flattened guias elements. The name
            // string must equal this method's name, because Invoke finds the SOAP settings through
            // it.
            object[] results = this.Invoke("conductorCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the deserialized array, or null when the response element is nil.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void conductorCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Null userState convenience overload.
            this.conductorCircuitoAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }

        /// <remarks/>
        public void conductorCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The per-operation callback is allocated once, and every later async
            // conductorCircuito call reuses it.
            if ((this.conductorCircuitoOperationCompleted == null)) {
                this.conductorCircuitoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnconductorCircuitoOperationCompleted);
            }
            // Starts the request and returns immediately, and completion is handled by
            // OnconductorCircuitoOperationCompleted.
            this.InvokeAsync("conductorCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.conductorCircuitoOperationCompleted, userState);
        }

        /// <summary>
        /// Completion callback for conductorCircuito.
        /// </summary>
        private void OnconductorCircuitoOperationCompleted(object arg) {
            // Skips event raising when nobody listens, so errors in this path go unreported.
            if ((this.conductorCircuitoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // All four outcome fields are copied unchanged into the typed event args.
                this.conductorCircuitoCompleted(this, new conductorCircuitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaCircuitoExistente", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaCircuitoExistente([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // buscaCircuitoExistente uses the four-argument request, and a false
            // idUsuarioSpecified omits idUsuario.
            object[] results = this.Invoke("buscaCircuitoExistente", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // A nil "return" element gives null, which callers must check before iterating.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void buscaCircuitoExistenteAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Convenience overload with a null userState.
            this.buscaCircuitoExistenteAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }

        /// <remarks/>
        public void buscaCircuitoExistenteAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazily creates the buscaCircuitoExistente completion delegate.
            if ((this.buscaCircuitoExistenteOperationCompleted == null)) {
                this.buscaCircuitoExistenteOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaCircuitoExistenteOperationCompleted);
            }
            // Asynchronous start, and results reach subscribers of
            // buscaCircuitoExistenteCompleted.
            this.InvokeAsync("buscaCircuitoExistente", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaCircuitoExistenteOperationCompleted, userState);
        }

        /// <summary>
        /// Completion callback for buscaCircuitoExistente.
        /// </summary>
        private void OnbuscaCircuitoExistenteOperationCompleted(object arg) {
            // Without a subscriber, nothing is raised and the outcome is lost.
            if ((this.buscaCircuitoExistenteCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error and Cancelled travel with the results, so handlers must check them before
                // reading the returned array.
                this.buscaCircuitoExistenteCompleted(this, new buscaCircuitoExistenteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:validaUsuario", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] validaUsuario([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // validaUsuario also takes the guias array. Each item is written as its own "guias"
            // element after PIN and, when idUsuarioSpecified is true, idUsuario.
            object[] results = this.Invoke("validaUsuario", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The response is a Guia array, or null for a nil "return" element.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void validaUsuarioAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with a null userState.
            this.validaUsuarioAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }

        /// <remarks/>
        public void validaUsuarioAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The validaUsuario callback is created on the first async call and kept in this
            // field.
            if ((this.validaUsuarioOperationCompleted == null)) {
                this.validaUsuarioOperationCompleted = new System.Threading.SendOrPostCallback(this.OnvalidaUsuarioOperationCompleted);
            }
            // Non-blocking, and the outcome is delivered through validaUsuarioCompleted.
            this.InvokeAsync("validaUsuario", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.validaUsuarioOperationCompleted, userState);
        }

        /// <summary>
        /// Completion callback for validaUsuario.
        /// </summary>
        private void OnvalidaUsuarioOperationCompleted(object arg) {
            // With no handler attached, the validation result is silently dropped.
            if ((this.validaUsuarioCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The typed args expose the same Results, Error, Cancelled and UserState that the
                // base class reported.
                this.validaUsuarioCompleted(this, new validaUsuarioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:cierreGtxRecepcion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] cierreGtxRecepcion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // cierreGtxRecepcion uses the four-argument request. Invoke blocks until the response
            // or a thrown exception.
            object[] results = this.Invoke("cierreGtxRecepcion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Index 0 holds the returned array, and a nil response becomes null.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void cierreGtxRecepcionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Null userState overload for cierreGtxRecepcion.
            this.cierreGtxRecepcionAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }

        /// <remarks/>
        public void cierreGtxRecepcionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Creates the completion delegate once per proxy instance.
            if ((this.cierreGtxRecepcionOperationCompleted == null)) {
                this.cierreGtxRecepcionOperationCompleted = new System.Threading.SendOrPostCallback(this.OncierreGtxRecepcionOperationCompleted);
            }
            // Starts the request and returns before the server responds.
            this.InvokeAsync("cierreGtxRecepcion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.cierreGtxRecepcionOperationCompleted, userState);
        }

        /// <summary>
        /// Completion callback for cierreGtxRecepcion.
        /// </summary>
        private void OncierreGtxRecepcionOperationCompleted(object arg) {
            // No subscriber means the outcome and any error are discarded.
            if ((this.cierreGtxRecepcionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // UserState lets callers pair this event with the call that produced it.
                this.cierreGtxRecepcionCompleted(this, new cierreGtxRecepcionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoPoblacionPorEstado", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoPoblacionPorEstado([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // obtieneCatalogoPoblacionPorEstado, unlike the other catalog calls, also sends a
            // guias array as repeated "guias" elements along with PIN and the optional idUsuario.
            object[] results = this.Invoke("obtieneCatalogoPoblacionPorEstado", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the catalog array, or null for a nil response.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void obtieneCatalogoPoblacionPorEstadoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Convenience overload passing null as userState.
            this.obtieneCatalogoPoblacionPorEstadoAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }

        /// <remarks/>
        public void obtieneCatalogoPoblacionPorEstadoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The callback is allocated only on the first async call for this operation.
            if ((this.obtieneCatalogoPoblacionPorEstadoOperationCompleted == null)) {
                this.obtieneCatalogoPoblacionPorEstadoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoPoblacionPorEstadoOperationCompleted);
            }
            // The four arguments are sent in declaration order, and the result arrives through the
            // Completed event.
            this.InvokeAsync("obtieneCatalogoPoblacionPorEstado", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.obtieneCatalogoPoblacionPorEstadoOperationCompleted, userState);
        }

        /// <summary>
        /// Completion callback for obtieneCatalogoPoblacionPorEstado.
        /// </summary>
        private void OnobtieneCatalogoPoblacionPorEstadoOperationCompleted(object arg) {
            // Raised only when a handler is attached, otherwise the result is lost.
            if ((this.obtieneCatalogoPoblacionPorEstadoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The typed args wrap the base class results, with the Guia array at index 0.
                this.obtieneCatalogoPoblacionPorEstadoCompleted(this, new obtieneCatalogoPoblacionPorEstadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:guardaSituacion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] guardaSituacion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // guardaSituacion sends PIN, the optional idUsuario and each Guia of guias as its own
            // element. A SOAP fault surfaces as an exception from Invoke.
            object[] results = this.Invoke("guardaSituacion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // A nil "return" element yields null.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void guardaSituacionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Null userState forwarder.
            this.guardaSituacionAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }

        /// <remarks/>
        public void guardaSituacionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazily creates and caches the guardaSituacion completion delegate.
            if ((this.guardaSituacionOperationCompleted == null)) {
                this.guardaSituacionOperationCompleted = new System.Threading.SendOrPostCallback(this.OnguardaSituacionOperationCompleted);
            }
            // Asynchronous start, and the outcome is reported through guardaSituacionCompleted.
            this.InvokeAsync("guardaSituacion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.guardaSituacionOperationCompleted, userState);
        }

        /// <summary>
        /// Completion callback for guardaSituacion.
        /// </summary>
        private void OnguardaSituacionOperationCompleted(object arg) {
            // Errors and results are dropped when no handler is attached.
            if ((this.guardaSituacionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The outcome fields are forwarded unchanged to the typed event args.
                this.guardaSituacionCompleted(this, new guardaSituacionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:tarifasValoresDiariosInter", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] tarifasValoresDiariosInter([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // tarifasValoresDiariosInter is one of the three-argument operations: only PIN and,
            // when idUsuarioSpecified is true, idUsuario are sent.
            object[] results = this.Invoke("tarifasValoresDiariosInter", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // The returned values arrive as a Guia array in index 0, or null for a nil response.
            return ((Guia[])(results[0]));
        }

        /// <remarks/>
        public void tarifasValoresDiariosInterAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            // Forwards with a null userState.
            this.tarifasValoresDiariosInterAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }

        /// <remarks/>
        public void tarifasValoresDiariosInterAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // Creates the callback on first use and reuses it for later calls on this instance.
            if ((this.tarifasValoresDiariosInterOperationCompleted == null)) {
                this.tarifasValoresDiariosInterOperationCompleted = new System.Threading.SendOrPostCallback(this.OntarifasValoresDiariosInterOperationCompleted);
            }
            // Starts the request without blocking, and the three-element array matches the
            // blocking overload's order.
            this.InvokeAsync("tarifasValoresDiariosInter", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.tarifasValoresDiariosInterOperationCompleted, userState);
        }

        /// <summary>
        /// Completion callback for tarifasValoresDiariosInter, the last operation handled in this
        /// part of the proxy.
        /// </summary>
        private void OntarifasValoresDiariosInterOperationCompleted(object arg) {
            // When nothing subscribed, the result and any error are discarded.
            if ((this.tarifasValoresDiariosInterCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The typed event args carry Results, Error, Cancelled and UserState exactly as
                // the base class produced them.
                this.tarifasValoresDiariosInterCompleted(this, new tarifasValoresDiariosInterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
    }
}
