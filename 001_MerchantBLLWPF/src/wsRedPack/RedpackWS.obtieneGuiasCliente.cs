/*
 * Wraps remote SOAP operations as methods on a web service client proxy, each sending PIN,
 * idUsuario and, for most operations, an array of Guia, and each returning Guia[]. Every operation
 * has a blocking method that serializes its arguments through the base class's Invoke and casts
 * the first result. It also has an event-based pair that starts the same call with InvokeAsync:
 * the overload without userState forwards null to the one with it, which lazily caches a
 * SendOrPostCallback per operation in an instance field. When a call finishes, the base class
 * posts to that callback, and the On…OperationCompleted handler wraps the InvokeCompletedEventArgs
 * in an operation-specific args object and raises the matching Completed event if anyone
 * subscribed. Subscribers must therefore attach before starting a call, or its outcome is dropped.
 */
namespace MerchantBLLWPF.wsRedPack {

    public partial class RedpackWS : System.Web.Services.Protocols.SoapHttpClientProtocol {

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneGuiasCliente", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneGuiasCliente([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Invoke uses the method name to find the SOAP metadata on the attributes above and
            // writes a wrapped literal request element named obtieneGuiasCliente in the service
            // namespace. It then blocks the calling thread until the reply arrives, and a SOAP
            // fault surfaces as an exception here. Because idUsuarioSpecified is XmlIgnore'd,
            // XmlSerializer reads it only to decide whether idUsuario is written. For example,
            // idUsuario 42 with idUsuarioSpecified true sends an idUsuario element of 42, while
            // the same 42 with false sends no idUsuario element at all.
            object[] results = this.Invoke("obtieneGuiasCliente", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The results array has one slot, the deserialized "return" element. If the reply
            // carries it as nil, the method returns null rather than an empty array, so callers
            // must check for null before indexing.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void obtieneGuiasClienteAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Passes null as userState. The userState value is what lets a Completed handler tell
            // concurrent calls of this operation apart, so callers running several at once should
            // use the other overload.
            this.obtieneGuiasClienteAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void obtieneGuiasClienteAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The delegate is built on first use and kept in the field, so later calls of this
            // operation reuse the same callback instead of allocating a new one.
            if ((this.obtieneGuiasClienteOperationCompleted == null)) {
                this.obtieneGuiasClienteOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneGuiasClienteOperationCompleted);
            }
            // Returns immediately while the request runs in the background. The base class
            // captures the current SynchronizationContext, so when the call is started on a WPF UI
            // thread, the completion callback is posted back to that thread.
            this.InvokeAsync("obtieneGuiasCliente", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.obtieneGuiasClienteOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs on the context captured by InvokeAsync, and arg is the InvokeCompletedEventArgs the
        /// base class built for the finished call.
        /// </summary>
        private void OnobtieneGuiasClienteOperationCompleted(object arg) {
            // With no subscriber, the results, any error and the cancellation flag are discarded
            // without notice.
            if ((this.obtieneGuiasClienteCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState pass through unchanged. A failed call
                // does not throw here; the failure travels to the subscriber in Error.
                this.obtieneGuiasClienteCompleted(this, new obtieneGuiasClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoTiposIdentificacion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoTiposIdentificacion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // Sends only PIN and idUsuario, with no guias element. Because PIN is marked
            // IsNullable, a null PIN is written as an xsi:nil element instead of being left out of
            // the request.
            object[] results = this.Invoke("obtieneCatalogoTiposIdentificacion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // The reply is still read as Guia[] from the "return" element, so the catalogue
            // arrives as Guia objects or as null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void obtieneCatalogoTiposIdentificacionAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            // Delegates with a null userState, so Completed handlers receive null in UserState for
            // calls started here.
            this.obtieneCatalogoTiposIdentificacionAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <remarks/>
        public void obtieneCatalogoTiposIdentificacionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // Lazy initialisation of this operation's own callback field. It is separate from the
            // other operations' fields, so completions never cross between operations.
            if ((this.obtieneCatalogoTiposIdentificacionOperationCompleted == null)) {
                this.obtieneCatalogoTiposIdentificacionOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoTiposIdentificacionOperationCompleted);
            }
            // The argument order PIN, idUsuario, idUsuarioSpecified must match the parameter order
            // of the attributed method, because the base class maps the array to parameters by
            // position.
            this.InvokeAsync("obtieneCatalogoTiposIdentificacion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneCatalogoTiposIdentificacionOperationCompleted, userState);
        }
        
        /// <summary>
        /// Converts the generic completion data into this operation's typed event args.
        /// </summary>
        private void OnobtieneCatalogoTiposIdentificacionOperationCompleted(object arg) {
            // Checked on each completion, so a handler attached after the call started but before
            // it finished still receives the result.
            if ((this.obtieneCatalogoTiposIdentificacionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raised with this proxy as the sender, which lets one handler serve several proxy
                // instances.
                this.obtieneCatalogoTiposIdentificacionCompleted(this, new obtieneCatalogoTiposIdentificacionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneFecha", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneFecha([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Same four-argument shape as obtieneGuiasCliente. The guias array is written as
            // repeated guias elements directly inside the request element, with no wrapping array
            // element.
            object[] results = this.Invoke("obtieneFecha", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Any Guia values the service fills in come back as new deserialized objects in the
            // returned array.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void obtieneFechaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Convenience overload. All work happens in the five-argument version.
            this.obtieneFechaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void obtieneFechaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // A race between two threads here can at worst create two equivalent delegates, since
            // both wrap the same handler method.
            if ((this.obtieneFechaOperationCompleted == null)) {
                this.obtieneFechaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneFechaOperationCompleted);
            }
            // The guias array is serialized on the background request, so changing it after this
            // returns can affect what is sent.
            this.InvokeAsync("obtieneFecha", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.obtieneFechaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Invoked once per finished obtieneFecha call, whether it succeeded, failed or was
        /// cancelled.
        /// </summary>
        private void OnobtieneFechaOperationCompleted(object arg) {
            // A null event means no listener, so the call's outcome is dropped.
            if ((this.obtieneFechaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Cancelled is true when the caller cancelled the call through the base class
                // using the same userState.
                this.obtieneFechaCompleted(this, new obtieneFechaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoTipoGtx", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoTipoGtx([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // Sends only the PIN and idUsuario and expects the "return" element back. An idUsuario
            // of 0 with idUsuarioSpecified true is still sent as an element, while false omits it
            // whatever its value.
            object[] results = this.Invoke("obtieneCatalogoTipoGtx", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // The cast succeeds only because the return attribute above tells the serializer to
            // build Guia[]. A null slot yields a null array.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void obtieneCatalogoTipoGtxAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            // Forwards with userState null.
            this.obtieneCatalogoTipoGtxAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <remarks/>
        public void obtieneCatalogoTipoGtxAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // Created once per proxy instance and shared by every later
            // obtieneCatalogoTipoGtxAsync call on it.
            if ((this.obtieneCatalogoTipoGtxOperationCompleted == null)) {
                this.obtieneCatalogoTipoGtxOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoTipoGtxOperationCompleted);
            }
            // Errors from this request are not thrown to the caller. They arrive later in the
            // Completed event's Error.
            this.InvokeAsync("obtieneCatalogoTipoGtx", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneCatalogoTipoGtxOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs on the captured context, so WPF handlers attached here may touch UI elements when
        /// the call started on the UI thread.
        /// </summary>
        private void OnobtieneCatalogoTipoGtxOperationCompleted(object arg) {
            // No subscriber means the response is thrown away.
            if ((this.obtieneCatalogoTipoGtxCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The typed args keep the raw Results array, from which the operation's Guia[] is
                // read.
                this.obtieneCatalogoTipoGtxCompleted(this, new obtieneCatalogoTipoGtxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:solicitudRecoleccion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] solicitudRecoleccion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking call: the thread waits for the service to process the guias sent in the
            // request. A SOAP fault becomes an exception, and the return statement below is
            // skipped.
            object[] results = this.Invoke("solicitudRecoleccion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // First and only result slot, cast to the declared return type.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void solicitudRecoleccionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Uses null as userState, so simultaneous calls from this overload cannot be told
            // apart in the event.
            this.solicitudRecoleccionAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void solicitudRecoleccionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Cached callback for solicitudRecoleccion completions.
            if ((this.solicitudRecoleccionOperationCompleted == null)) {
                this.solicitudRecoleccionOperationCompleted = new System.Threading.SendOrPostCallback(this.OnsolicitudRecoleccionOperationCompleted);
            }
            // The callback field is passed so the base class knows which handler to post to when
            // this request ends.
            this.InvokeAsync("solicitudRecoleccion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.solicitudRecoleccionOperationCompleted, userState);
        }
        
        /// <summary>
        /// Receives the base class's completion data for a solicitudRecoleccion request.
        /// </summary>
        private void OnsolicitudRecoleccionOperationCompleted(object arg) {
            // Attach to solicitudRecoleccionCompleted before calling the async method, or the
            // outcome is lost.
            if ((this.solicitudRecoleccionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Wraps the completion in solicitudRecoleccionCompletedEventArgs, keeping the
                // userState so callers can match replies to requests.
                this.solicitudRecoleccionCompleted(this, new solicitudRecoleccionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:matrizDistribucion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] matrizDistribucion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // The request element is named matrizDistribucion because the parameter style is
            // Wrapped; each argument becomes a child element in the service namespace.
            object[] results = this.Invoke("matrizDistribucion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the deserialized Guia[], or null when the reply's return element is nil.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void matrizDistribucionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with a null userState.
            this.matrizDistribucionAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void matrizDistribucionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Only the first async call builds the delegate. Later ones find the field set and
            // skip this step.
            if ((this.matrizDistribucionOperationCompleted == null)) {
                this.matrizDistribucionOperationCompleted = new System.Threading.SendOrPostCallback(this.OnmatrizDistribucionOperationCompleted);
            }
            // Starts the request and returns at once. The result reaches callers only through
            // matrizDistribucionCompleted.
            this.InvokeAsync("matrizDistribucion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.matrizDistribucionOperationCompleted, userState);
        }
        
        /// <summary>
        /// Typed completion bridge for matrizDistribucion.
        /// </summary>
        private void OnmatrizDistribucionOperationCompleted(object arg) {
            // Skipped when nothing is subscribed.
            if ((this.matrizDistribucionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error holds any exception from the transport or a SOAP fault, and Results is the
                // raw reply array.
                this.matrizDistribucionCompleted(this, new matrizDistribucionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:guiasCircuito", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] guiasCircuito([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Same request shape as the other guias operations: PIN nil-able, idUsuario gated by
            // its Specified flag, and guias as repeated elements.
            object[] results = this.Invoke("guiasCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Null-safe cast: a null slot gives a null array rather than an exception.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void guiasCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Null userState overload.
            this.guiasCircuitoAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void guiasCircuitoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazy creation keeps one callback instance per operation for the life of the proxy.
            if ((this.guiasCircuitoOperationCompleted == null)) {
                this.guiasCircuitoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnguiasCircuitoOperationCompleted);
            }
            // The background request may complete on another thread, but the callback below is
            // posted to the captured context.
            this.InvokeAsync("guiasCircuito", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.guiasCircuitoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Called once per guiasCircuito request when it finishes.
        /// </summary>
        private void OnguiasCircuitoOperationCompleted(object arg) {
            // Without listeners nothing further happens.
            if ((this.guiasCircuitoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Forwards the finished call's data unchanged in typed form.
                this.guiasCircuitoCompleted(this, new guiasCircuitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:calculaCostoSeguro", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] calculaCostoSeguro([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends the guias to the service's calculaCostoSeguro operation and waits. The
            // computed values come back only through the returned array, as new Guia objects.
            object[] results = this.Invoke("calculaCostoSeguro", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The caller's guias array is not modified. Read results from this return value, which
            // may be null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void calculaCostoSeguroAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Delegates with userState null.
            this.calculaCostoSeguroAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void calculaCostoSeguroAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Callback cached on first use.
            if ((this.calculaCostoSeguroOperationCompleted == null)) {
                this.calculaCostoSeguroOperationCompleted = new System.Threading.SendOrPostCallback(this.OncalculaCostoSeguroOperationCompleted);
            }
            // The asynchronous form of the same request. Failures show up in the Completed event's
            // Error instead of being thrown.
            this.InvokeAsync("calculaCostoSeguro", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.calculaCostoSeguroOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for calculaCostoSeguro.
        /// </summary>
        private void OncalculaCostoSeguroOperationCompleted(object arg) {
            // Dropped if no subscriber.
            if ((this.calculaCostoSeguroCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Packs the raw completion into calculaCostoSeguroCompletedEventArgs.
                this.calculaCostoSeguroCompleted(this, new calculaCostoSeguroCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:aseguraEnvio", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] aseguraEnvio([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking aseguraEnvio call. Exceptions from the network or a SOAP fault propagate to
            // the caller.
            object[] results = this.Invoke("aseguraEnvio", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // First result, cast to Guia[].
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void aseguraEnvioAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with a null userState.
            this.aseguraEnvioAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void aseguraEnvioAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Builds this operation's callback only once.
            if ((this.aseguraEnvioOperationCompleted == null)) {
                this.aseguraEnvioOperationCompleted = new System.Threading.SendOrPostCallback(this.OnaseguraEnvioOperationCompleted);
            }
            // Queued request: control returns before the service answers.
            this.InvokeAsync("aseguraEnvio", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.aseguraEnvioOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for aseguraEnvio.
        /// </summary>
        private void OnaseguraEnvioOperationCompleted(object arg) {
            // Requires a subscriber to have any effect.
            if ((this.aseguraEnvioCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Passes Results, Error, Cancelled and UserState on to the typed event.
                this.aseguraEnvioCompleted(this, new aseguraEnvioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:registraComentarioContacto", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] registraComentarioContacto([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Synchronous registraComentarioContacto request with the four standard arguments.
            object[] results = this.Invoke("registraComentarioContacto", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Reply's return element as Guia[], or null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void registraComentarioContactoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Overload without userState.
            this.registraComentarioContactoAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void registraComentarioContactoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Callback cached in a per-operation field.
            if ((this.registraComentarioContactoOperationCompleted == null)) {
                this.registraComentarioContactoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnregistraComentarioContactoOperationCompleted);
            }
            // Runs the request in the background and reports back through the callback.
            this.InvokeAsync("registraComentarioContacto", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.registraComentarioContactoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for registraComentarioContacto.
        /// </summary>
        private void OnregistraComentarioContactoOperationCompleted(object arg) {
            // Nothing is raised when there is no subscriber.
            if ((this.registraComentarioContactoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises registraComentarioContactoCompleted with the typed args.
                this.registraComentarioContactoCompleted(this, new registraComentarioContactoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:rastreoAvanzado", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] rastreoAvanzado([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking rastreoAvanzado call. The guias argument may be null, and it is then
            // serialized according to its IsNullable setting.
            object[] results = this.Invoke("rastreoAvanzado", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Result slot zero, cast.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void rastreoAvanzadoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with null state.
            this.rastreoAvanzadoAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void rastreoAvanzadoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Creates the callback only when the field is still null.
            if ((this.rastreoAvanzadoOperationCompleted == null)) {
                this.rastreoAvanzadoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnrastreoAvanzadoOperationCompleted);
            }
            // Background call. Its result is delivered through rastreoAvanzadoCompleted.
            this.InvokeAsync("rastreoAvanzado", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.rastreoAvanzadoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for rastreoAvanzado.
        /// </summary>
        private void OnrastreoAvanzadoOperationCompleted(object arg) {
            // Ignored without subscribers.
            if ((this.rastreoAvanzadoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Typed event with the raw completion data.
                this.rastreoAvanzadoCompleted(this, new rastreoAvanzadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:clienteFacturacion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] clienteFacturacion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking clienteFacturacion request.
            object[] results = this.Invoke("clienteFacturacion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Cast of the single result, which may be null.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void clienteFacturacionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Null userState overload.
            this.clienteFacturacionAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void clienteFacturacionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazy callback creation.
            if ((this.clienteFacturacionOperationCompleted == null)) {
                this.clienteFacturacionOperationCompleted = new System.Threading.SendOrPostCallback(this.OnclienteFacturacionOperationCompleted);
            }
            // Starts the request asynchronously with the cached callback.
            this.InvokeAsync("clienteFacturacion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.clienteFacturacionOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for clienteFacturacion.
        /// </summary>
        private void OnclienteFacturacionOperationCompleted(object arg) {
            // Requires a listener.
            if ((this.clienteFacturacionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises clienteFacturacionCompleted.
                this.clienteFacturacionCompleted(this, new clienteFacturacionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:pesoGTX", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] pesoGTX([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking pesoGTX request carrying the guias.
            object[] results = this.Invoke("pesoGTX", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // First result as Guia[].
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void pesoGTXAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with a null userState.
            this.pesoGTXAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void pesoGTXAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Caches the callback on first use.
            if ((this.pesoGTXOperationCompleted == null)) {
                this.pesoGTXOperationCompleted = new System.Threading.SendOrPostCallback(this.OnpesoGTXOperationCompleted);
            }
            // Asynchronous request. The caller is notified through pesoGTXCompleted.
            this.InvokeAsync("pesoGTX", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.pesoGTXOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for pesoGTX.
        /// </summary>
        private void OnpesoGTXOperationCompleted(object arg) {
            // Skipped with no subscriber.
            if ((this.pesoGTXCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Typed completion event.
                this.pesoGTXCompleted(this, new pesoGTXCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:direccionesRecoleccion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] direccionesRecoleccion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking direccionesRecoleccion request.
            object[] results = this.Invoke("direccionesRecoleccion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Result slot zero, cast to Guia[].
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void direccionesRecoleccionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Overload that supplies null as userState.
            this.direccionesRecoleccionAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void direccionesRecoleccionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Creates the callback once.
            if ((this.direccionesRecoleccionOperationCompleted == null)) {
                this.direccionesRecoleccionOperationCompleted = new System.Threading.SendOrPostCallback(this.OndireccionesRecoleccionOperationCompleted);
            }
            // Starts the background request.
            this.InvokeAsync("direccionesRecoleccion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.direccionesRecoleccionOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for direccionesRecoleccion.
        /// </summary>
        private void OndireccionesRecoleccionOperationCompleted(object arg) {
            // Nothing happens without a listener.
            if ((this.direccionesRecoleccionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises direccionesRecoleccionCompleted with the typed args.
                this.direccionesRecoleccionCompleted(this, new direccionesRecoleccionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaRutaDistribucion", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaRutaDistribucion([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Blocking buscaRutaDistribucion call, with the same argument handling as the other
            // guias operations.
            object[] results = this.Invoke("buscaRutaDistribucion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns the reply's Guia[], or null when the reply's return element is nil.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void buscaRutaDistribucionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with a null userState.
            this.buscaRutaDistribucionAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void buscaRutaDistribucionAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The callback wraps OnbuscaRutaDistribucionOperationCompleted and is created on first
            // use.
            if ((this.buscaRutaDistribucionOperationCompleted == null)) {
                this.buscaRutaDistribucionOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaRutaDistribucionOperationCompleted);
            }
            // Starts the request asynchronously. Its result arrives through the posted callback,
            // not through a return value.
            this.InvokeAsync("buscaRutaDistribucion", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaRutaDistribucionOperationCompleted, userState);
        }
    }
}
