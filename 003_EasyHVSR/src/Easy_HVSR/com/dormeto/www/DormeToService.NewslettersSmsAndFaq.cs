#pragma warning disable 1591

namespace Easy_HVSR.com.dormeto.www {
    using System;
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.ComponentModel;
    
    
    public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        /// <summary>
        /// Starts GetAttivazioni without blocking and returns before the reply arrives. The
        /// callback delegate is built once and cached in its field, so later calls reuse it instead
        /// of allocating a new one. userState travels with the call and comes back in the event
        /// arguments, which lets a handler tell overlapping calls apart.
        /// </summary>
        public void GetAttivazioniAsync(string pw, int clienteID, object userState) {
            if ((this.GetAttivazioniOperationCompleted == null)) {
                this.GetAttivazioniOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetAttivazioniOperationCompleted);
            }
            // The two items must stay in this order, pw then clienteID, because InvokeAsync maps
            // them by position onto the parameters declared for GetAttivazioni; swapping them
            // would put the int where the string is expected.
            this.InvokeAsync("GetAttivazioni", new object[] {
                        pw,
                        clienteID}, this.GetAttivazioniOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs when InvokeAsync finishes and receives the base class's InvokeCompletedEventArgs
        /// typed as object. If no handler is subscribed, the reply is dropped without notice, and
        /// so is any error it carries.
        /// </summary>
        private void OnGetAttivazioniOperationCompleted(object arg) {
            if ((this.GetAttivazioniCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState are passed through unchanged. A handler
                // should check Error and Cancelled first, because a failed or cancelled call has
                // no usable reply.
                this.GetAttivazioniCompleted(this, new GetAttivazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The attribute supplies the SOAPAction value and the request and response namespaces.
        /// Literal use with Wrapped style writes each parameter as a child element of a wrapper
        /// element named for the operation. The method blocks until the service answers, and
        /// because it returns nothing, a failure reaches the caller only as an exception from
        /// Invoke.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteAttivazione", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void DeleteAttivazione(string pw, int clienteID, int SoftwareID, int HDCODE) {
            // The string passed to Invoke must equal this method's own name, because the base
            // class looks up the method's attribute and parameter metadata by that name. Renaming
            // the method without changing the string breaks the call.
            this.Invoke("DeleteAttivazione", new object[] {
                        pw,
                        clienteID,
                        SoftwareID,
                        HDCODE});
        }
        
        /// <summary>
        /// Passes null as userState. Calls made this way can all be outstanding at once, but none
        /// of them can be singled out later with CancelAsync.
        /// </summary>
        public void DeleteAttivazioneAsync(string pw, int clienteID, int SoftwareID, int HDCODE) {
            this.DeleteAttivazioneAsync(pw, clienteID, SoftwareID, HDCODE, null);
        }
        
        /// <summary>
        /// A non-null userState must not be shared with another call still running on this
        /// instance, because the base class rejects a second outstanding call that uses the same
        /// state object.
        /// </summary>
        public void DeleteAttivazioneAsync(string pw, int clienteID, int SoftwareID, int HDCODE, object userState) {
            if ((this.DeleteAttivazioneOperationCompleted == null)) {
                this.DeleteAttivazioneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteAttivazioneOperationCompleted);
            }
            // Four items in declaration order: pw, clienteID, SoftwareID, HDCODE. The ints are
            // boxed into the array and written as xs:int elements.
            this.InvokeAsync("DeleteAttivazione", new object[] {
                        pw,
                        clienteID,
                        SoftwareID,
                        HDCODE}, this.DeleteAttivazioneOperationCompleted, userState);
        }
        
        private void OnDeleteAttivazioneOperationCompleted(object arg) {
            if ((this.DeleteAttivazioneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // DeleteAttivazione returns nothing, so the plain AsyncCompletedEventArgs is used
                // and invokeArgs.Results is not read. Only the error, the cancel flag and the user
                // state reach the handler.
                this.DeleteAttivazioneCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Blocking call that returns the service's boolean answer for the given pw and clienteID.
        /// The attribute fixes the same namespaces and wrapped literal layout as the other
        /// operations.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AttivazioneSoftwareDisponibile", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool AttivazioneSoftwareDisponibile(string pw, int clienteID) {
            // Invoke returns the deserialized reply as an object array, and element 0 holds the
            // operation's return value.
            object[] results = this.Invoke("AttivazioneSoftwareDisponibile", new object[] {
                        pw,
                        clienteID});
            // Element 0 is unboxed directly, so it must hold a boxed bool. A SOAP fault never
            // reaches this line, because Invoke has already thrown.
            return ((bool)(results[0]));
        }
        
        public void AttivazioneSoftwareDisponibileAsync(string pw, int clienteID) {
            // The short overload forwards with a null userState and keeps the same argument order.
            this.AttivazioneSoftwareDisponibileAsync(pw, clienteID, null);
        }
        
        public void AttivazioneSoftwareDisponibileAsync(string pw, int clienteID, object userState) {
            // The delegate field stays null until the first async call and is set once.
            if ((this.AttivazioneSoftwareDisponibileOperationCompleted == null)) {
                this.AttivazioneSoftwareDisponibileOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAttivazioneSoftwareDisponibileOperationCompleted);
            }
            this.InvokeAsync("AttivazioneSoftwareDisponibile", new object[] {
                        pw,
                        clienteID}, this.AttivazioneSoftwareDisponibileOperationCompleted, userState);
        }
        
        private void OnAttivazioneSoftwareDisponibileOperationCompleted(object arg) {
            if ((this.AttivazioneSoftwareDisponibileCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Unlike the void operations, this passes invokeArgs.Results to the typed event
                // arguments, so a handler can read the boolean reply from them.
                this.AttivazioneSoftwareDisponibileCompleted(this, new AttivazioneSoftwareDisponibileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Same shape as AttivazioneSoftwareDisponibile: pw and clienteID go in, and a single
        /// boolean comes back in element 0.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DisabilitaAttivazioneSWConChiaveHW", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool DisabilitaAttivazioneSWConChiaveHW(string pw, int clienteID) {
            object[] results = this.Invoke("DisabilitaAttivazioneSWConChiaveHW", new object[] {
                        pw,
                        clienteID});
            // Unboxes the reply; a fault has already surfaced from Invoke as an exception.
            return ((bool)(results[0]));
        }
        
        public void DisabilitaAttivazioneSWConChiaveHWAsync(string pw, int clienteID) {
            this.DisabilitaAttivazioneSWConChiaveHWAsync(pw, clienteID, null);
        }
        
        /// <summary>
        /// Uses its own callback field and event, so completions of this operation never reach
        /// handlers of the other operations.
        /// </summary>
        public void DisabilitaAttivazioneSWConChiaveHWAsync(string pw, int clienteID, object userState) {
            if ((this.DisabilitaAttivazioneSWConChiaveHWOperationCompleted == null)) {
                this.DisabilitaAttivazioneSWConChiaveHWOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDisabilitaAttivazioneSWConChiaveHWOperationCompleted);
            }
            this.InvokeAsync("DisabilitaAttivazioneSWConChiaveHW", new object[] {
                        pw,
                        clienteID}, this.DisabilitaAttivazioneSWConChiaveHWOperationCompleted, userState);
        }
        
        private void OnDisabilitaAttivazioneSWConChiaveHWOperationCompleted(object arg) {
            if ((this.DisabilitaAttivazioneSWConChiaveHWCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The handler receives the boolean reply through the typed event arguments built
                // from invokeArgs.Results.
                this.DisabilitaAttivazioneSWConChiaveHWCompleted(this, new DisabilitaAttivazioneSWConChiaveHWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Takes giorni as a third int after pw and clienteID and returns the service's boolean
        /// answer.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AbilitaAttivazioneSWConChiaveHW", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool AbilitaAttivazioneSWConChiaveHW(string pw, int clienteID, int giorni) {
            // Three items in order: pw, clienteID, giorni. For example, clienteID 42 with giorni
            // 30 builds { pw, 42, 30 }. Because both ints share a type, swapping them would
            // compile without complaint.
            object[] results = this.Invoke("AbilitaAttivazioneSWConChiaveHW", new object[] {
                        pw,
                        clienteID,
                        giorni});
            // The boolean is read from element 0, the only return value the operation has.
            return ((bool)(results[0]));
        }
        
        public void AbilitaAttivazioneSWConChiaveHWAsync(string pw, int clienteID, int giorni) {
            this.AbilitaAttivazioneSWConChiaveHWAsync(pw, clienteID, giorni, null);
        }
        
        /// <summary>
        /// The userState overload that the three-argument form forwards to with null.
        /// </summary>
        public void AbilitaAttivazioneSWConChiaveHWAsync(string pw, int clienteID, int giorni, object userState) {
            if ((this.AbilitaAttivazioneSWConChiaveHWOperationCompleted == null)) {
                this.AbilitaAttivazioneSWConChiaveHWOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAbilitaAttivazioneSWConChiaveHWOperationCompleted);
            }
            this.InvokeAsync("AbilitaAttivazioneSWConChiaveHW", new object[] {
                        pw,
                        clienteID,
                        giorni}, this.AbilitaAttivazioneSWConChiaveHWOperationCompleted, userState);
        }
        
        private void OnAbilitaAttivazioneSWConChiaveHWOperationCompleted(object arg) {
            if ((this.AbilitaAttivazioneSWConChiaveHWCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The reply's boolean reaches the handler through
                // AbilitaAttivazioneSWConChiaveHWCompletedEventArgs.
                this.AbilitaAttivazioneSWConChiaveHWCompleted(this, new AbilitaAttivazioneSWConChiaveHWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// chiave is a uint, so the serializer writes it as xs:unsignedInt. A value above
        /// int.MaxValue, such as 3000000000, is sent as it is rather than turning negative. The
        /// method returns nothing, so failures arrive only as exceptions from Invoke.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/EliminaChiaveHW", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void EliminaChiaveHW(string pw, int clienteID, uint chiave) {
            // Three items: pw, clienteID, chiave. chiave stays a uint when boxed, which keeps the
            // unsigned element type.
            this.Invoke("EliminaChiaveHW", new object[] {
                        pw,
                        clienteID,
                        chiave});
        }
        
        public void EliminaChiaveHWAsync(string pw, int clienteID, uint chiave) {
            this.EliminaChiaveHWAsync(pw, clienteID, chiave, null);
        }
        
        /// <summary>
        /// Same lazy callback setup as the other operations, then the same three items are passed
        /// to InvokeAsync.
        /// </summary>
        public void EliminaChiaveHWAsync(string pw, int clienteID, uint chiave, object userState) {
            if ((this.EliminaChiaveHWOperationCompleted == null)) {
                this.EliminaChiaveHWOperationCompleted = new System.Threading.SendOrPostCallback(this.OnEliminaChiaveHWOperationCompleted);
            }
            this.InvokeAsync("EliminaChiaveHW", new object[] {
                        pw,
                        clienteID,
                        chiave}, this.EliminaChiaveHWOperationCompleted, userState);
        }
        
        private void OnEliminaChiaveHWOperationCompleted(object arg) {
            if ((this.EliminaChiaveHWCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Void operation, so the handler gets only the error, the cancel flag and the user
                // state.
                this.EliminaChiaveHWCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The TipoLingua value is written by XmlSerializer as the name of its enum member. A
        /// number cast to the enum that matches no member cannot be serialized, and Invoke throws
        /// before anything is sent.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/InvioNewsLetterTest", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void InvioNewsLetterTest(string pw, TipoLingua lingua, string subject, string linkUrl, string testEmail) {
            // Five items in declaration order; subject, linkUrl and testEmail are all strings, so
            // only their position tells the service which is which.
            this.Invoke("InvioNewsLetterTest", new object[] {
                        pw,
                        lingua,
                        subject,
                        linkUrl,
                        testEmail});
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void InvioNewsLetterTestAsync(string pw, TipoLingua lingua, string subject, string linkUrl, string testEmail) {
            this.InvioNewsLetterTestAsync(pw, lingua, subject, linkUrl, testEmail, null);
        }
        
        /// <summary>
        /// The userState overload, with the same five items in the same order as the blocking call.
        /// </summary>
        public void InvioNewsLetterTestAsync(string pw, TipoLingua lingua, string subject, string linkUrl, string testEmail, object userState) {
            if ((this.InvioNewsLetterTestOperationCompleted == null)) {
                this.InvioNewsLetterTestOperationCompleted = new System.Threading.SendOrPostCallback(this.OnInvioNewsLetterTestOperationCompleted);
            }
            this.InvokeAsync("InvioNewsLetterTest", new object[] {
                        pw,
                        lingua,
                        subject,
                        linkUrl,
                        testEmail}, this.InvioNewsLetterTestOperationCompleted, userState);
        }
        
        private void OnInvioNewsLetterTestOperationCompleted(object arg) {
            if ((this.InvioNewsLetterTestCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // No result is passed on, because InvioNewsLetterTest returns nothing.
                this.InvioNewsLetterTestCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Same five inputs as InvioNewsLetterTest, except that the last one is destEmail, and the
        /// service returns a string.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/InvioNewsLetterSingle", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string InvioNewsLetterSingle(string pw, TipoLingua lingua, string subject, string linkUrl, string destEmail) {
            // Order matters as in the test variant: pw, lingua, subject, linkUrl, destEmail.
            object[] results = this.Invoke("InvioNewsLetterSingle", new object[] {
                        pw,
                        lingua,
                        subject,
                        linkUrl,
                        destEmail});
            // The cast is a reference conversion, so a null in element 0 comes back as null
            // instead of throwing, and callers should allow for it.
            return ((string)(results[0]));
        }
        
        public void InvioNewsLetterSingleAsync(string pw, TipoLingua lingua, string subject, string linkUrl, string destEmail) {
            this.InvioNewsLetterSingleAsync(pw, lingua, subject, linkUrl, destEmail, null);
        }
        
        /// <summary>
        /// Lazily sets its own callback field, then starts the call with userState.
        /// </summary>
        public void InvioNewsLetterSingleAsync(string pw, TipoLingua lingua, string subject, string linkUrl, string destEmail, object userState) {
            if ((this.InvioNewsLetterSingleOperationCompleted == null)) {
                this.InvioNewsLetterSingleOperationCompleted = new System.Threading.SendOrPostCallback(this.OnInvioNewsLetterSingleOperationCompleted);
            }
            this.InvokeAsync("InvioNewsLetterSingle", new object[] {
                        pw,
                        lingua,
                        subject,
                        linkUrl,
                        destEmail}, this.InvioNewsLetterSingleOperationCompleted, userState);
        }
        
        private void OnInvioNewsLetterSingleOperationCompleted(object arg) {
            if ((this.InvioNewsLetterSingleCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The string reply reaches the handler through
                // InvioNewsLetterSingleCompletedEventArgs.
                this.InvioNewsLetterSingleCompleted(this, new InvioNewsLetterSingleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends pw and url and returns the string that the service sends back.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ReadHtmlPage", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string ReadHtmlPage(string pw, string url) {
            object[] results = this.Invoke("ReadHtmlPage", new object[] {
                        pw,
                        url});
            // A null in element 0 becomes a null string.
            return ((string)(results[0]));
        }
        
        public void ReadHtmlPageAsync(string pw, string url) {
            this.ReadHtmlPageAsync(pw, url, null);
        }
        
        /// <summary>
        /// Async form with userState; the callback field is created on first use.
        /// </summary>
        public void ReadHtmlPageAsync(string pw, string url, object userState) {
            if ((this.ReadHtmlPageOperationCompleted == null)) {
                this.ReadHtmlPageOperationCompleted = new System.Threading.SendOrPostCallback(this.OnReadHtmlPageOperationCompleted);
            }
            this.InvokeAsync("ReadHtmlPage", new object[] {
                        pw,
                        url}, this.ReadHtmlPageOperationCompleted, userState);
        }
        
        private void OnReadHtmlPageOperationCompleted(object arg) {
            if ((this.ReadHtmlPageCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The typed event arguments carry invokeArgs.Results, so the handler can read the
                // returned string.
                this.ReadHtmlPageCompleted(this, new ReadHtmlPageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// elenco is serialized as one parameter element holding a sequence of string elements, in
        /// the same order as the array.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteFormNewsletterDaElenco", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void DeleteFormNewsletterDaElenco(string pw, string[] elenco) {
            // The whole array is a single item, so the object array always has two elements. For a
            // three-entry list it is { pw, elenco }, not one slot per entry.
            this.Invoke("DeleteFormNewsletterDaElenco", new object[] {
                        pw,
                        elenco});
        }
        
        public void DeleteFormNewsletterDaElencoAsync(string pw, string[] elenco) {
            this.DeleteFormNewsletterDaElencoAsync(pw, elenco, null);
        }
        
        /// <summary>
        /// Same two-item array as the blocking call, with the cached callback and userState.
        /// </summary>
        public void DeleteFormNewsletterDaElencoAsync(string pw, string[] elenco, object userState) {
            if ((this.DeleteFormNewsletterDaElencoOperationCompleted == null)) {
                this.DeleteFormNewsletterDaElencoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteFormNewsletterDaElencoOperationCompleted);
            }
            this.InvokeAsync("DeleteFormNewsletterDaElenco", new object[] {
                        pw,
                        elenco}, this.DeleteFormNewsletterDaElencoOperationCompleted, userState);
        }
        
        private void OnDeleteFormNewsletterDaElencoOperationCompleted(object arg) {
            if ((this.DeleteFormNewsletterDaElencoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Void operation: the handler learns only whether the call failed or was
                // cancelled.
                this.DeleteFormNewsletterDaElencoCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends pw, clienteID and the boolean iscritto; nothing is returned.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetIscrizioneNewsletterCliente", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void SetIscrizioneNewsletterCliente(string pw, int clienteID, bool iscritto) {
            // iscritto is written as xs:boolean, so the request carries the literal true or false.
            this.Invoke("SetIscrizioneNewsletterCliente", new object[] {
                        pw,
                        clienteID,
                        iscritto});
        }
        
        public void SetIscrizioneNewsletterClienteAsync(string pw, int clienteID, bool iscritto) {
            this.SetIscrizioneNewsletterClienteAsync(pw, clienteID, iscritto, null);
        }
        
        /// <summary>
        /// Async form; the userState rules of the base class apply as for every other operation
        /// here.
        /// </summary>
        public void SetIscrizioneNewsletterClienteAsync(string pw, int clienteID, bool iscritto, object userState) {
            if ((this.SetIscrizioneNewsletterClienteOperationCompleted == null)) {
                this.SetIscrizioneNewsletterClienteOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSetIscrizioneNewsletterClienteOperationCompleted);
            }
            this.InvokeAsync("SetIscrizioneNewsletterCliente", new object[] {
                        pw,
                        clienteID,
                        iscritto}, this.SetIscrizioneNewsletterClienteOperationCompleted, userState);
        }
        
        private void OnSetIscrizioneNewsletterClienteOperationCompleted(object arg) {
            if ((this.SetIscrizioneNewsletterClienteCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Only the error, the cancel flag and the user state are forwarded.
                this.SetIscrizioneNewsletterClienteCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Asks the service for a boolean about the given clienteID.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsClienteNewsletter", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsClienteNewsletter(string pw, int clienteID) {
            object[] results = this.Invoke("IsClienteNewsletter", new object[] {
                        pw,
                        clienteID});
            // The boolean reply is unboxed from element 0.
            return ((bool)(results[0]));
        }
        
        public void IsClienteNewsletterAsync(string pw, int clienteID) {
            this.IsClienteNewsletterAsync(pw, clienteID, null);
        }
        
        /// <summary>
        /// Caches its callback on first use and starts the call.
        /// </summary>
        public void IsClienteNewsletterAsync(string pw, int clienteID, object userState) {
            if ((this.IsClienteNewsletterOperationCompleted == null)) {
                this.IsClienteNewsletterOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsClienteNewsletterOperationCompleted);
            }
            this.InvokeAsync("IsClienteNewsletter", new object[] {
                        pw,
                        clienteID}, this.IsClienteNewsletterOperationCompleted, userState);
        }
        
        private void OnIsClienteNewsletterOperationCompleted(object arg) {
            if ((this.IsClienteNewsletterCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Passes Results on so the handler can read the boolean.
                this.IsClienteNewsletterCompleted(this, new IsClienteNewsletterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Returns a DataTable rebuilt from the schema and data in the reply, so its columns are
        /// whatever the service defines, not anything declared here.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ElencoDestinatariSms", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable ElencoDestinatariSms(string pw, TipoLingua lingua) {
            object[] results = this.Invoke("ElencoDestinatariSms", new object[] {
                        pw,
                        lingua});
            // Casts element 0 to DataTable; a null there comes back as null.
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void ElencoDestinatariSmsAsync(string pw, TipoLingua lingua) {
            this.ElencoDestinatariSmsAsync(pw, lingua, null);
        }
        
        /// <summary>
        /// Same two items, pw and lingua, sent without blocking.
        /// </summary>
        public void ElencoDestinatariSmsAsync(string pw, TipoLingua lingua, object userState) {
            if ((this.ElencoDestinatariSmsOperationCompleted == null)) {
                this.ElencoDestinatariSmsOperationCompleted = new System.Threading.SendOrPostCallback(this.OnElencoDestinatariSmsOperationCompleted);
            }
            this.InvokeAsync("ElencoDestinatariSms", new object[] {
                        pw,
                        lingua}, this.ElencoDestinatariSmsOperationCompleted, userState);
        }
        
        private void OnElencoDestinatariSmsOperationCompleted(object arg) {
            if ((this.ElencoDestinatariSmsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The table reaches the handler through ElencoDestinatariSmsCompletedEventArgs.
                this.ElencoDestinatariSmsCompleted(this, new ElencoDestinatariSmsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Six inputs, four of them ints, and an int reply.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddSms", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddSms(string pw, string smsID, int numDestinatari, string testoMessaggio, int smsInviati, int numSmsConcatenati) {
            // Six items with pw first. For example, AddSms(pw, id, 10, text, 10, 2) builds { pw,
            // id, 10, text, 10, 2 }. Swapping any two of the ints would still compile, because
            // they share a type, so the order has to match the declaration.
            object[] results = this.Invoke("AddSms", new object[] {
                        pw,
                        smsID,
                        numDestinatari,
                        testoMessaggio,
                        smsInviati,
                        numSmsConcatenati});
            // The int reply is unboxed from element 0.
            return ((int)(results[0]));
        }
        
        public void AddSmsAsync(string pw, string smsID, int numDestinatari, string testoMessaggio, int smsInviati, int numSmsConcatenati) {
            this.AddSmsAsync(pw, smsID, numDestinatari, testoMessaggio, smsInviati, numSmsConcatenati, null);
        }
        
        /// <summary>
        /// The userState overload with the same six-item order.
        /// </summary>
        public void AddSmsAsync(string pw, string smsID, int numDestinatari, string testoMessaggio, int smsInviati, int numSmsConcatenati, object userState) {
            if ((this.AddSmsOperationCompleted == null)) {
                this.AddSmsOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddSmsOperationCompleted);
            }
            this.InvokeAsync("AddSms", new object[] {
                        pw,
                        smsID,
                        numDestinatari,
                        testoMessaggio,
                        smsInviati,
                        numSmsConcatenati}, this.AddSmsOperationCompleted, userState);
        }
        
        private void OnAddSmsOperationCompleted(object arg) {
            if ((this.AddSmsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The int reply is passed to the handler through AddSmsCompletedEventArgs.
                this.AddSmsCompleted(this, new AddSmsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Here lingua is an int, unlike the TipoLingua enum that the newsletter and SMS methods
        /// take, so the value is sent as a number and no enum-name conversion applies.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddFaq", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddFaq(string pw, int prodotto, int tipo, string versioneSw, string domanda, string risposta, bool privato, int lingua) {
            // Eight items. prodotto, tipo and lingua are ints and privato is a bool, so each value
            // fills the element at its position, and the order must match the declaration.
            object[] results = this.Invoke("AddFaq", new object[] {
                        pw,
                        prodotto,
                        tipo,
                        versioneSw,
                        domanda,
                        risposta,
                        privato,
                        lingua});
            // The service's int reply is unboxed from element 0.
            return ((int)(results[0]));
        }
        
        public void AddFaqAsync(string pw, int prodotto, int tipo, string versioneSw, string domanda, string risposta, bool privato, int lingua) {
            this.AddFaqAsync(pw, prodotto, tipo, versioneSw, domanda, risposta, privato, lingua, null);
        }
        
        /// <summary>
        /// The same eight items are passed to InvokeAsync with the cached callback and userState.
        /// </summary>
        public void AddFaqAsync(string pw, int prodotto, int tipo, string versioneSw, string domanda, string risposta, bool privato, int lingua, object userState) {
            if ((this.AddFaqOperationCompleted == null)) {
                this.AddFaqOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddFaqOperationCompleted);
            }
            this.InvokeAsync("AddFaq", new object[] {
                        pw,
                        prodotto,
                        tipo,
                        versioneSw,
                        domanda,
                        risposta,
                        privato,
                        lingua}, this.AddFaqOperationCompleted, userState);
        }
        
        private void OnAddFaqOperationCompleted(object arg) {
            if ((this.AddFaqCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results are passed on so the handler can read the int reply.
                this.AddFaqCompleted(this, new AddFaqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Takes id as well as the FAQ fields and a DateTime named data, and returns an int.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateFaq", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int UpdateFaq(string pw, int id, int prodottoID, System.DateTime data, int tipo, string versione, string domanda, string risposta, bool privato, int lingua) {
            // data is written as xs:dateTime, and its Kind decides whether an offset is included.
            // A Local value and a Utc value with the same clock reading can therefore reach the
            // service as different instants.
            object[] results = this.Invoke("UpdateFaq", new object[] {
                        pw,
                        id,
                        prodottoID,
                        data,
                        tipo,
                        versione,
                        domanda,
                        risposta,
                        privato,
                        lingua});
            // Unboxes the int reply from element 0.
            return ((int)(results[0]));
        }
        
        public void UpdateFaqAsync(string pw, int id, int prodottoID, System.DateTime data, int tipo, string versione, string domanda, string risposta, bool privato, int lingua) {
            this.UpdateFaqAsync(pw, id, prodottoID, data, tipo, versione, domanda, risposta, privato, lingua, null);
        }
        
        /// <summary>
        /// Eleven parameters, counting userState; the ten values go into the array in declaration
        /// order.
        /// </summary>
        public void UpdateFaqAsync(string pw, int id, int prodottoID, System.DateTime data, int tipo, string versione, string domanda, string risposta, bool privato, int lingua, object userState) {
            if ((this.UpdateFaqOperationCompleted == null)) {
                this.UpdateFaqOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateFaqOperationCompleted);
            }
            this.InvokeAsync("UpdateFaq", new object[] {
                        pw,
                        id,
                        prodottoID,
                        data,
                        tipo,
                        versione,
                        domanda,
                        risposta,
                        privato,
                        lingua}, this.UpdateFaqOperationCompleted, userState);
        }
        
        private void OnUpdateFaqOperationCompleted(object arg) {
            if ((this.UpdateFaqCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The int reply reaches the handler through UpdateFaqCompletedEventArgs.
                this.UpdateFaqCompleted(this, new UpdateFaqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Takes pw and an int named ticketID, and returns an int.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteFaq", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeleteFaq(string pw, int ticketID) {
            object[] results = this.Invoke("DeleteFaq", new object[] {
                        pw,
                        ticketID});
            // Element 0 is unboxed as int.
            return ((int)(results[0]));
        }
        
        public void DeleteFaqAsync(string pw, int ticketID) {
            this.DeleteFaqAsync(pw, ticketID, null);
        }
        
        /// <summary>
        /// Async form with userState; the callback field is set on first use.
        /// </summary>
        public void DeleteFaqAsync(string pw, int ticketID, object userState) {
            if ((this.DeleteFaqOperationCompleted == null)) {
                this.DeleteFaqOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteFaqOperationCompleted);
            }
            this.InvokeAsync("DeleteFaq", new object[] {
                        pw,
                        ticketID}, this.DeleteFaqOperationCompleted, userState);
        }
        
        private void OnDeleteFaqOperationCompleted(object arg) {
            if ((this.DeleteFaqCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Passes Results so the handler can read the int reply.
                this.DeleteFaqCompleted(this, new DeleteFaqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends minData as xs:dateTime, with the same Kind caveat as UpdateFaq, and returns a
        /// DataTable built from the reply.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetFaq", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetFaq(string pw, System.DateTime minData) {
            object[] results = this.Invoke("GetFaq", new object[] {
                        pw,
                        minData});
            // A null in element 0 comes back as a null table.
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetFaqAsync(string pw, System.DateTime minData) {
            this.GetFaqAsync(pw, minData, null);
        }
        
        /// <summary>
        /// Starts the call without blocking, using the cached callback.
        /// </summary>
        public void GetFaqAsync(string pw, System.DateTime minData, object userState) {
            if ((this.GetFaqOperationCompleted == null)) {
                this.GetFaqOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetFaqOperationCompleted);
            }
            this.InvokeAsync("GetFaq", new object[] {
                        pw,
                        minData}, this.GetFaqOperationCompleted, userState);
        }
        
        private void OnGetFaqOperationCompleted(object arg) {
            if ((this.GetFaqCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The table reaches the handler through GetFaqCompletedEventArgs.
                this.GetFaqCompleted(this, new GetFaqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// stato is a StatoTicket enum and is written by member name, so a value that matches no
        /// member cannot be serialized. The reply is returned as a DataTable.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketGetElenco", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable TicketGetElenco(string pw, StatoTicket stato) {
            object[] results = this.Invoke("TicketGetElenco", new object[] {
                        pw,
                        stato});
            // Casts element 0 to DataTable.
            return ((System.Data.DataTable)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void TicketGetElencoAsync(string pw, StatoTicket stato) {
            this.TicketGetElencoAsync(pw, stato, null);
        }
        
        /// <summary>
        /// Sets the callback field to OnTicketGetElencoOperationCompleted on first use, as the
        /// other operations do, and hands it to InvokeAsync together with userState.
        /// </summary>
        public void TicketGetElencoAsync(string pw, StatoTicket stato, object userState) {
            if ((this.TicketGetElencoOperationCompleted == null)) {
                this.TicketGetElencoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketGetElencoOperationCompleted);
            }
            // Two items in order, pw then stato, matching the blocking TicketGetElenco.
            this.InvokeAsync("TicketGetElenco", new object[] {
                        pw,
                        stato}, this.TicketGetElencoOperationCompleted, userState);
        }
    }
}
#pragma warning restore 1591
