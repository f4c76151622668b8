/*
 * Wraps a set of SOAP operations as client methods. Each operation has a blocking method and a
 * pair of event-based asynchronous methods. The blocking method packs its arguments into an object
 * array in parameter order, passes it with the operation name to Invoke, and casts the first
 * result to Guia[]. The short async overload forwards with a null userState; the full one creates
 * its SendOrPostCallback field once per instance and hands the same array to InvokeAsync, whose
 * completion callback unwraps InvokeCompletedEventArgs and raises the matching Completed event.
 * Every operation takes PIN, idUsuario and idUsuarioSpecified, and all but three also take a guias
 * array.
 */
namespace MerchantBLLWPF.wsRedPack {
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    
    
    public partial class RedpackWS {
        /// <summary>
        /// Starts cierraGtx without blocking. The four values are packed in the same order as in
        /// the blocking methods, and userState travels unchanged to the completion event so a
        /// caller can match a result to the call that made it.
        /// </summary>
        public void cierraGtxAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The callback delegate is built only on the first async call and kept in the field,
            // so later calls on the same instance reuse one delegate instead of allocating a new
            // one each time.
            if ((this.cierraGtxOperationCompleted == null)) {
                this.cierraGtxOperationCompleted = new System.Threading.SendOrPostCallback(this.OncierraGtxOperationCompleted);
            }
            // Returns at once; the reply arrives later through OncierraGtxOperationCompleted,
            // never as a return value of this method.
            this.InvokeAsync("cierraGtx", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.cierraGtxOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion callback for cierraGtx. It is handed to InvokeAsync as a SendOrPostCallback,
        /// so its only parameter is typed object and must be cast back.
        /// </summary>
        private void OncierraGtxOperationCompleted(object arg) {
            // With no subscriber the completion is dropped, including any Error it carries, so a
            // failed call goes unnoticed unless something is attached to cierraGtxCompleted.
            if ((this.cierraGtxCompleted != null)) {
                // The cast holds because this method is only ever passed to InvokeAsync, which
                // supplies InvokeCompletedEventArgs; passing any other object would throw
                // InvalidCastException.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState are copied field by field into the typed
                // event args, which the subscriber reads instead of the raw object array.
                this.cierraGtxCompleted(this, new cierraGtxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:pruebaEntrega", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] pruebaEntrega([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // The array is matched by position to this method's parameters, so the order must stay
            // PIN, idUsuario, idUsuarioSpecified, guias. Because idUsuarioSpecified is marked
            // XmlIgnore, the serializer does not send it as its own element; it only decides
            // whether idUsuario is written. For example, idUsuario 42 with idUsuarioSpecified
            // false sends no idUsuario element at all.
            object[] results = this.Invoke("pruebaEntrega", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Only the first entry of the results array is read. A nil return element (allowed by
            // IsNullable on the return) becomes null here, so callers must check for null before
            // indexing the array.
            return ((Guia[])(results[0]));
        }

		/// <remarks/>
		public void pruebaEntregaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
			// Passing null as userState means the completion event cannot tell this call apart
			// from other calls made the same way.
			this.pruebaEntregaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
		}
        
        /// <remarks/>
        public void pruebaEntregaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Same lazy setup as every async method in this class: one delegate per operation per
            // instance, created on first use.
            if ((this.pruebaEntregaOperationCompleted == null)) {
                this.pruebaEntregaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnpruebaEntregaOperationCompleted);
            }
            // Sends the same four-value array as the blocking pruebaEntrega, so both paths produce
            // the same SOAP request body.
            this.InvokeAsync("pruebaEntrega", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.pruebaEntregaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs when pruebaEntrega finishes; the Guia[] result is not returned to anyone but handed
        /// to subscribers of pruebaEntregaCompleted.
        /// </summary>
        private void OnpruebaEntregaOperationCompleted(object arg) {
            // The event field is read once for the null test and again to raise it; a subscriber
            // removed in between would leave a null delegate.
            if ((this.pruebaEntregaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // A cancelled or failed call still raises the event; subscribers should check
                // Error and Cancelled before reading the result.
                this.pruebaEntregaCompleted(this, new pruebaEntregaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaSucursalCP", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaSucursalCP([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // PIN is marked IsNullable, so a null PIN is written as an element marked nil rather
            // than left out of the request.
            object[] results = this.Invoke("buscaSucursalCP", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // A reply whose first result is not a Guia[] throws InvalidCastException here instead
            // of returning partial data.
            return ((Guia[])(results[0]));
        }

		/// <remarks/>
		public void buscaSucursalCPAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
			// Convenience overload; the full overload below does the work.
			this.buscaSucursalCPAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
		}
        
        /// <remarks/>
        public void buscaSucursalCPAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // The field stays set for the life of the instance, so the check only matters for the
            // first buscaSucursalCP async call.
            if ((this.buscaSucursalCPOperationCompleted == null)) {
                this.buscaSucursalCPOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaSucursalCPOperationCompleted);
            }
            // InvokeAsync is given the operation name, the argument array, the stored callback and
            // userState, in that order.
            this.InvokeAsync("buscaSucursalCP", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaSucursalCPOperationCompleted, userState);
        }
        
        /// <summary>
        /// Unwraps the completion of buscaSucursalCP for its event subscribers.
        /// </summary>
        private void OnbuscaSucursalCPOperationCompleted(object arg) {
            if ((this.buscaSucursalCPCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The event args object is built only when a subscriber exists, so no allocation
                // happens when nobody listens.
                this.buscaSucursalCPCompleted(this, new buscaSucursalCPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:generaGuiaElectronica", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] generaGuiaElectronica([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // The guias element is declared with XmlElement, so each Guia in the array is written
            // as its own guias element directly inside the request wrapper, with no enclosing
            // array element.
            object[] results = this.Invoke("generaGuiaElectronica", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The method blocks the calling thread until the reply is parsed; in a user interface,
            // prefer the Async form to keep the thread free.
            return ((Guia[])(results[0]));
        }

		/// <remarks/>
		public void generaGuiaElectronicaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
			// Forwards to the overload that takes userState, supplying null.
			this.generaGuiaElectronicaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
		}
        
        /// <remarks/>
        public void generaGuiaElectronicaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Lazily creates the completion delegate for generaGuiaElectronica.
            if ((this.generaGuiaElectronicaOperationCompleted == null)) {
                this.generaGuiaElectronicaOperationCompleted = new System.Threading.SendOrPostCallback(this.OngeneraGuiaElectronicaOperationCompleted);
            }
            // Argument order matches the blocking generaGuiaElectronica, which keeps both paths
            // sending the same request.
            this.InvokeAsync("generaGuiaElectronica", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.generaGuiaElectronicaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises generaGuiaElectronicaCompleted with the values InvokeAsync reported.
        /// </summary>
        private void OngeneraGuiaElectronicaOperationCompleted(object arg) {
            if ((this.generaGuiaElectronicaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // UserState passed to generaGuiaElectronicaAsync comes back here unchanged, which
                // is how overlapping calls can be told apart.
                this.generaGuiaElectronicaCompleted(this, new generaGuiaElectronicaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaConductor", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaConductor([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Wrapped parameter style means the four values are placed inside one element named
            // after the operation, in the request namespace given by the attribute.
            object[] results = this.Invoke("buscaConductor", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // A missing or empty results array would throw here before any cast; the cast itself
            // accepts null.
            return ((Guia[])(results[0]));
        }

		/// <remarks/>
		public void buscaConductorAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
			// Overload without userState; completions from these calls all carry null UserState.
			this.buscaConductorAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
		}
        
        /// <remarks/>
        public void buscaConductorAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Delegate creation for buscaConductor, done once per instance.
            if ((this.buscaConductorOperationCompleted == null)) {
                this.buscaConductorOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaConductorOperationCompleted);
            }
            // Returns before the service replies; the result arrives through the callback below.
            this.InvokeAsync("buscaConductor", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaConductorOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for buscaConductor; ignores the result when nothing is subscribed.
        /// </summary>
        private void OnbuscaConductorOperationCompleted(object arg) {
            if ((this.buscaConductorCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Subscribers receive the same Guia[] the blocking buscaConductor would have
                // returned, wrapped in typed event args.
                this.buscaConductorCompleted(this, new buscaConductorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaEtiquetaInter", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaEtiquetaInter([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // The SOAPAction for this call comes from the attribute above, the urn form of the
            // operation name, not from the string passed here.
            object[] results = this.Invoke("buscaEtiquetaInter", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Same cast pattern as every blocking operation here: first result, cast to Guia[],
            // null allowed.
            return ((Guia[])(results[0]));
        }

		/// <remarks/>
		public void buscaEtiquetaInterAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
			// Supplies null userState and delegates to the full overload.
			this.buscaEtiquetaInterAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
		}
        
        /// <remarks/>
        public void buscaEtiquetaInterAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Creates the buscaEtiquetaInter callback on first use only.
            if ((this.buscaEtiquetaInterOperationCompleted == null)) {
                this.buscaEtiquetaInterOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaEtiquetaInterOperationCompleted);
            }
            // The argument array is freshly allocated per call, so concurrent calls do not share
            // argument storage.
            this.InvokeAsync("buscaEtiquetaInter", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaEtiquetaInterOperationCompleted, userState);
        }
        
        /// <summary>
        /// Turns the raw completion object into buscaEtiquetaInterCompletedEventArgs for
        /// subscribers.
        /// </summary>
        private void OnbuscaEtiquetaInterOperationCompleted(object arg) {
            if ((this.buscaEtiquetaInterCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error is passed through as is; an exception from the call surfaces here, not as
                // a throw.
                this.buscaEtiquetaInterCompleted(this, new buscaEtiquetaInterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:consultaReciboNomina", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] consultaReciboNomina([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Document/literal binding: the values are serialized by XmlSerializer rules, so the
            // Specified flag and the nullability attributes on the parameters decide what appears
            // in the XML.
            object[] results = this.Invoke("consultaReciboNomina", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Returns whatever array the reply held, which may be empty, null or contain several
            // Guia entries.
            return ((Guia[])(results[0]));
        }

		/// <remarks/>
		public void consultaReciboNominaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
			// Delegates with a null userState.
			this.consultaReciboNominaAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
		}
        
        /// <remarks/>
        public void consultaReciboNominaAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // One-time delegate creation for consultaReciboNomina.
            if ((this.consultaReciboNominaOperationCompleted == null)) {
                this.consultaReciboNominaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnconsultaReciboNominaOperationCompleted);
            }
            // Packs the same four values the blocking call uses and starts the request.
            this.InvokeAsync("consultaReciboNomina", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.consultaReciboNominaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Handles the end of an asynchronous consultaReciboNomina call.
        /// </summary>
        private void OnconsultaReciboNominaOperationCompleted(object arg) {
            if ((this.consultaReciboNominaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The Cancelled flag is copied so subscribers can tell a cancelled request from a
                // finished one.
                this.consultaReciboNominaCompleted(this, new consultaReciboNominaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoTipoServicio", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoTipoServicio([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // This operation takes no guias array, so the argument array has three entries; adding
            // a fourth here without changing the signature would no longer match the parameters by
            // position.
            object[] results = this.Invoke("obtieneCatalogoTipoServicio", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // Even though no Guia array is sent, the reply is still read as Guia[] from the first
            // result.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void obtieneCatalogoTipoServicioAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            // Three-argument overload; forwards with null userState.
            this.obtieneCatalogoTipoServicioAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <remarks/>
        public void obtieneCatalogoTipoServicioAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // Lazy creation of the obtieneCatalogoTipoServicio callback.
            if ((this.obtieneCatalogoTipoServicioOperationCompleted == null)) {
                this.obtieneCatalogoTipoServicioOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoTipoServicioOperationCompleted);
            }
            // Sends only PIN, idUsuario and idUsuarioSpecified, mirroring the blocking version.
            this.InvokeAsync("obtieneCatalogoTipoServicio", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneCatalogoTipoServicioOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion for obtieneCatalogoTipoServicio; raises its event only if someone subscribed.
        /// </summary>
        private void OnobtieneCatalogoTipoServicioOperationCompleted(object arg) {
            if ((this.obtieneCatalogoTipoServicioCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results is the raw object array; the typed event args are expected to read the
                // Guia[] from it.
                this.obtieneCatalogoTipoServicioCompleted(this, new obtieneCatalogoTipoServicioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaSucursalLatitudLongitud", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaSucursalLatitudLongitud([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Same four-value request as the other guias operations, sent under the
            // buscaSucursalLatitudLongitud action.
            object[] results = this.Invoke("buscaSucursalLatitudLongitud", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The reply is read as Guia[] like the other operations; a null result means the
            // service returned nil.
            return ((Guia[])(results[0]));
        }

		/// <remarks/>
		public void buscaSucursalLatitudLongitudAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
			// Forwards to the userState overload with null.
			this.buscaSucursalLatitudLongitudAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
		}
        
        /// <remarks/>
        public void buscaSucursalLatitudLongitudAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Callback for buscaSucursalLatitudLongitud, created on first async call and reused
            // after.
            if ((this.buscaSucursalLatitudLongitudOperationCompleted == null)) {
                this.buscaSucursalLatitudLongitudOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaSucursalLatitudLongitudOperationCompleted);
            }
            // Passes the stored callback so InvokeAsync can run it when the reply or an error
            // arrives.
            this.InvokeAsync("buscaSucursalLatitudLongitud", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaSucursalLatitudLongitudOperationCompleted, userState);
        }
        
        /// <summary>
        /// Handles completion of buscaSucursalLatitudLongitud.
        /// </summary>
        private void OnbuscaSucursalLatitudLongitudOperationCompleted(object arg) {
            if ((this.buscaSucursalLatitudLongitudCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Wraps the four completion values for subscribers of
                // buscaSucursalLatitudLongitudCompleted.
                this.buscaSucursalLatitudLongitudCompleted(this, new buscaSucursalLatitudLongitudCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:buscaReferenciaGuiaInterRpk", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] buscaReferenciaGuiaInterRpk([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Positional array for buscaReferenciaGuiaInterRpk; renaming or reordering the
            // parameters without matching this array would send values in the wrong slots.
            object[] results = this.Invoke("buscaReferenciaGuiaInterRpk", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Casts the first result, as every blocking method here does.
            return ((Guia[])(results[0]));
        }

		/// <remarks/>
		public void buscaReferenciaGuiaInterRpkAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
			// Null userState overload.
			this.buscaReferenciaGuiaInterRpkAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
		}
        
        /// <remarks/>
        public void buscaReferenciaGuiaInterRpkAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // One delegate per instance for buscaReferenciaGuiaInterRpk completions.
            if ((this.buscaReferenciaGuiaInterRpkOperationCompleted == null)) {
                this.buscaReferenciaGuiaInterRpkOperationCompleted = new System.Threading.SendOrPostCallback(this.OnbuscaReferenciaGuiaInterRpkOperationCompleted);
            }
            // Starts the request and returns without waiting.
            this.InvokeAsync("buscaReferenciaGuiaInterRpk", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.buscaReferenciaGuiaInterRpkOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler; drops the outcome when no handler is attached.
        /// </summary>
        private void OnbuscaReferenciaGuiaInterRpkOperationCompleted(object arg) {
            if ((this.buscaReferenciaGuiaInterRpkCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Delivers results, error, cancel flag and userState through
                // buscaReferenciaGuiaInterRpkCompleted.
                this.buscaReferenciaGuiaInterRpkCompleted(this, new buscaReferenciaGuiaInterRpkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:documentaPaquetes", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] documentaPaquetes([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Sends the guias array for documentaPaquetes; the same Guia type is used for both
            // input and output.
            object[] results = this.Invoke("documentaPaquetes", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // The returned array is a new object built from the reply, not the guias array that
            // was sent.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void documentaPaquetesAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with null userState.
            this.documentaPaquetesAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void documentaPaquetesAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Creates the documentaPaquetes callback the first time only.
            if ((this.documentaPaquetesOperationCompleted == null)) {
                this.documentaPaquetesOperationCompleted = new System.Threading.SendOrPostCallback(this.OndocumentaPaquetesOperationCompleted);
            }
            // Same argument order as the blocking documentaPaquetes.
            this.InvokeAsync("documentaPaquetes", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.documentaPaquetesOperationCompleted, userState);
        }
        
        /// <summary>
        /// End point of an asynchronous documentaPaquetes call.
        /// </summary>
        private void OndocumentaPaquetesOperationCompleted(object arg) {
            if ((this.documentaPaquetesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // A subscriber must inspect Error before using the result, since a failed call
                // still reaches this line.
                this.documentaPaquetesCompleted(this, new documentaPaquetesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:solicitudRecoleccionWeb", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] solicitudRecoleccionWeb([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Request for solicitudRecoleccionWeb with the standard four values.
            object[] results = this.Invoke("solicitudRecoleccionWeb", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // Null, empty or filled array, exactly as the reply gave it.
            return ((Guia[])(results[0]));
        }

		/// <remarks/>
		public void solicitudRecoleccionWebAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
			// Delegates with null userState.
			this.solicitudRecoleccionWebAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
		}
        
        /// <remarks/>
        public void solicitudRecoleccionWebAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Stores the solicitudRecoleccionWeb callback on first use.
            if ((this.solicitudRecoleccionWebOperationCompleted == null)) {
                this.solicitudRecoleccionWebOperationCompleted = new System.Threading.SendOrPostCallback(this.OnsolicitudRecoleccionWebOperationCompleted);
            }
            // Non-blocking start; the outcome comes back through the stored callback.
            this.InvokeAsync("solicitudRecoleccionWeb", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.solicitudRecoleccionWebOperationCompleted, userState);
        }
        
        /// <summary>
        /// Handles completion of solicitudRecoleccionWeb.
        /// </summary>
        private void OnsolicitudRecoleccionWebOperationCompleted(object arg) {
            if ((this.solicitudRecoleccionWebCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Copies the completion values into solicitudRecoleccionWebCompletedEventArgs.
                this.solicitudRecoleccionWebCompleted(this, new solicitudRecoleccionWebCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:direccionesRecoleccionCF", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] direccionesRecoleccionCF([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // Second of the three operations without guias; the array holds only PIN, idUsuario
            // and idUsuarioSpecified.
            object[] results = this.Invoke("direccionesRecoleccionCF", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // The result is still typed as Guia[], read from the first result of the reply.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void direccionesRecoleccionCFAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            // Three-argument overload; null userState.
            this.direccionesRecoleccionCFAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <remarks/>
        public void direccionesRecoleccionCFAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // Callback for direccionesRecoleccionCF, created once.
            if ((this.direccionesRecoleccionCFOperationCompleted == null)) {
                this.direccionesRecoleccionCFOperationCompleted = new System.Threading.SendOrPostCallback(this.OndireccionesRecoleccionCFOperationCompleted);
            }
            // Three values only, matching the blocking direccionesRecoleccionCF.
            this.InvokeAsync("direccionesRecoleccionCF", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.direccionesRecoleccionCFOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion for direccionesRecoleccionCF; skipped when nothing is subscribed.
        /// </summary>
        private void OndireccionesRecoleccionCFOperationCompleted(object arg) {
            if ((this.direccionesRecoleccionCFCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises direccionesRecoleccionCFCompleted with the values reported by
                // InvokeAsync.
                this.direccionesRecoleccionCFCompleted(this, new direccionesRecoleccionCFCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:cotizacionInternacional", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] cotizacionInternacional([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified, [System.Xml.Serialization.XmlElementAttribute("guias", IsNullable=true)] Guia[] guias) {
            // Four-value request for cotizacionInternacional.
            object[] results = this.Invoke("cotizacionInternacional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias});
            // First result cast to Guia[]; null when the reply is nil.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void cotizacionInternacionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias) {
            // Forwards with null userState.
            this.cotizacionInternacionalAsync(PIN, idUsuario, idUsuarioSpecified, guias, null);
        }
        
        /// <remarks/>
        public void cotizacionInternacionalAsync(string PIN, int idUsuario, bool idUsuarioSpecified, Guia[] guias, object userState) {
            // Creates the cotizacionInternacional callback on first use.
            if ((this.cotizacionInternacionalOperationCompleted == null)) {
                this.cotizacionInternacionalOperationCompleted = new System.Threading.SendOrPostCallback(this.OncotizacionInternacionalOperationCompleted);
            }
            // Same argument order as the blocking cotizacionInternacional.
            this.InvokeAsync("cotizacionInternacional", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified,
                        guias}, this.cotizacionInternacionalOperationCompleted, userState);
        }
        
        /// <summary>
        /// Handles completion of cotizacionInternacional.
        /// </summary>
        private void OncotizacionInternacionalOperationCompleted(object arg) {
            if ((this.cotizacionInternacionalCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Delivers the outcome through cotizacionInternacionalCompleted.
                this.cotizacionInternacionalCompleted(this, new cotizacionInternacionalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:obtieneCatalogoTipoEnvioCorreo", RequestNamespace="http://ws.redpack.com", ResponseNamespace="http://ws.redpack.com", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", IsNullable=true)]
        public Guia[] obtieneCatalogoTipoEnvioCorreo([System.Xml.Serialization.XmlElementAttribute(IsNullable=true)] string PIN, int idUsuario, [System.Xml.Serialization.XmlIgnoreAttribute()] bool idUsuarioSpecified) {
            // Third operation without guias; only three values are sent.
            object[] results = this.Invoke("obtieneCatalogoTipoEnvioCorreo", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified});
            // Reads the reply as Guia[] like every other operation in this class.
            return ((Guia[])(results[0]));
        }
        
        /// <remarks/>
        public void obtieneCatalogoTipoEnvioCorreoAsync(string PIN, int idUsuario, bool idUsuarioSpecified) {
            // Three-argument overload with null userState.
            this.obtieneCatalogoTipoEnvioCorreoAsync(PIN, idUsuario, idUsuarioSpecified, null);
        }
        
        /// <remarks/>
        public void obtieneCatalogoTipoEnvioCorreoAsync(string PIN, int idUsuario, bool idUsuarioSpecified, object userState) {
            // Callback for obtieneCatalogoTipoEnvioCorreo, created once per instance.
            if ((this.obtieneCatalogoTipoEnvioCorreoOperationCompleted == null)) {
                this.obtieneCatalogoTipoEnvioCorreoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnobtieneCatalogoTipoEnvioCorreoOperationCompleted);
            }
            // Starts the three-value request without waiting for the reply.
            this.InvokeAsync("obtieneCatalogoTipoEnvioCorreo", new object[] {
                        PIN,
                        idUsuario,
                        idUsuarioSpecified}, this.obtieneCatalogoTipoEnvioCorreoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Last completion handler; like the others it raises its event only when a subscriber
        /// exists.
        /// </summary>
        private void OnobtieneCatalogoTipoEnvioCorreoOperationCompleted(object arg) {
            if ((this.obtieneCatalogoTipoEnvioCorreoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Wraps results, error, cancel flag and userState for subscribers of
                // obtieneCatalogoTipoEnvioCorreoCompleted.
                this.obtieneCatalogoTipoEnvioCorreoCompleted(this, new obtieneCatalogoTipoEnvioCorreoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
    }
}
