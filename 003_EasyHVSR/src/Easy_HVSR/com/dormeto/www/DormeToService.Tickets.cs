#pragma warning disable 1591

namespace Easy_HVSR.com.dormeto.www {
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.ComponentModel;
    using System.Data;
    
    
    public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        /// <summary>
        /// Completion handler for TicketGetElenco asynchronous calls, reached through the
        /// SendOrPostCallback given to InvokeAsync; arg is the InvokeCompletedEventArgs built by
        /// the base class.
        /// </summary>
        private void OnTicketGetElencoOperationCompleted(object arg) {
            // With no subscriber the outcome is dropped, including any Error, so a failed call
            // without a handler goes unnoticed.
            if ((this.TicketGetElencoCompleted != null)) {
                // The cast assumes arg came from InvokeAsync; any other object here would throw
                // InvalidCastException.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState are passed through unchanged, so a
                // subscriber sees the same failure or cancellation flags the protocol recorded and
                // the same userState the caller supplied.
                this.TicketGetElencoCompleted(this, new TicketGetElencoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The action URI and the two namespaces must match the service description. With Literal
        /// use and Wrapped style, the request body is a single element named after the operation,
        /// holding one child per parameter in declaration order, and the reply is unwrapped the
        /// same way.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/TicketGetElencoUtente", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable TicketGetElencoUtente(string pw, com.dormeto.www.StatoTicket stato, int clienteID) {
            // Invoke looks up this method by the name given here to read its SOAP attributes and
            // parameter names, so the string must equal the C# method name. Values are matched to
            // parameters by position, so the array order must follow the signature. A SOAP fault
            // or transport error is thrown from this call. The enum stato is serialized as its
            // member name.
            object[] results = this.Invoke("TicketGetElencoUtente", new object[] {
                        pw,
                        stato,
                        clienteID});
            // results holds the reply values with the return value first; the DataTable is built
            // from the XML in the reply, so its columns follow what the service sends. A null
            // return value yields a null table rather than an exception.
            return ((System.Data.DataTable)(results[0]));
        }

        /// <summary>
        /// Passes a null userState, so if several such calls overlap their completions cannot be
        /// told apart by UserState.
        /// </summary>
        public void TicketGetElencoUtenteAsync(string pw, com.dormeto.www.StatoTicket stato, int clienteID) {
            this.TicketGetElencoUtenteAsync(pw, stato, clienteID, null);
        }

        /// <summary>
        /// userState comes back unchanged as UserState on the completed event, which is how one
        /// handler can match a reply to the request that caused it.
        /// </summary>
        public void TicketGetElencoUtenteAsync(string pw, com.dormeto.www.StatoTicket stato, int clienteID, object userState) {
            // The delegate is built on the first asynchronous call only and reused afterwards; it
            // always targets this operation's handler, so the field must not be pointed elsewhere.
            if ((this.TicketGetElencoUtenteOperationCompleted == null)) {
                this.TicketGetElencoUtenteOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketGetElencoUtenteOperationCompleted);
            }
            // InvokeAsync returns at once. The reply is delivered later through the callback,
            // posted to the synchronization context that was current when the call started, and
            // failures arrive in the event's Error instead of being thrown here.
            this.InvokeAsync("TicketGetElencoUtente", new object[] {
                        pw,
                        stato,
                        clienteID}, this.TicketGetElencoUtenteOperationCompleted, userState);
        }

        /// <summary>
        /// Runs when a TicketGetElencoUtente asynchronous call finishes. It turns the raw protocol
        /// result into TicketGetElencoUtenteCompletedEventArgs for subscribers of
        /// TicketGetElencoUtenteCompleted.
        /// </summary>
        private void OnTicketGetElencoUtenteOperationCompleted(object arg) {
            // Skips all work when nobody listens; the reply has already been received, so the
            // network cost is paid either way.
            if ((this.TicketGetElencoUtenteCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results is the same object array the blocking form reads, so the table is its
                // first element.
                this.TicketGetElencoUtenteCompleted(this, new TicketGetElencoUtenteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The SOAP action for the detail listing; the request carries only pw and ticketID,
        /// wrapped in an element named after the operation.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/TicketGetElencoDettaglioUtente", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable TicketGetElencoDettaglioUtente(string pw, int ticketID) {
            // Two values in signature order: the pw string first, then the ticket id as an int.
            // Any service-side rejection comes back as an exception from Invoke.
            object[] results = this.Invoke("TicketGetElencoDettaglioUtente", new object[] {
                        pw,
                        ticketID});
            // The first reply value is cast to DataTable; a reply whose first value is some other
            // type would throw InvalidCastException here.
            return ((System.Data.DataTable)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState to the full overload below.
        /// </summary>
        public void TicketGetElencoDettaglioUtenteAsync(string pw, int ticketID) {
            this.TicketGetElencoDettaglioUtenteAsync(pw, ticketID, null);
        }
        
        /// <summary>
        /// Same pattern as the other async methods: lazily cached callback, then InvokeAsync with
        /// the caller's userState.
        /// </summary>
        public void TicketGetElencoDettaglioUtenteAsync(string pw, int ticketID, object userState) {
            // Cached once per client instance, so later calls reuse the delegate created here.
            if ((this.TicketGetElencoDettaglioUtenteOperationCompleted == null)) {
                this.TicketGetElencoDettaglioUtenteOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketGetElencoDettaglioUtenteOperationCompleted);
            }
            // The argument array mirrors the blocking call exactly; both forms must change
            // together if the operation's parameters change.
            this.InvokeAsync("TicketGetElencoDettaglioUtente", new object[] {
                        pw,
                        ticketID}, this.TicketGetElencoDettaglioUtenteOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for TicketGetElencoDettaglioUtente; raises
        /// TicketGetElencoDettaglioUtenteCompleted only when it has a subscriber.
        /// </summary>
        private void OnTicketGetElencoDettaglioUtenteOperationCompleted(object arg) {
            if ((this.TicketGetElencoDettaglioUtenteCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error and Cancelled are forwarded so a subscriber checks them before reading any
                // result.
                this.TicketGetElencoDettaglioUtenteCompleted(this, new TicketGetElencoDettaglioUtenteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Operation with ten wrapped parameters. The three pathFile values are plain strings in
        /// the request: this code reads no file and sends no file content.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/TicketNew", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int TicketNew(string pw, int clienteID, int tipo, string oggetto, int prodottoID, string versioneSw, string testo, string pathFile1, string pathFile2, string pathFile3) {
            // Order matters: pw, clienteID, tipo, oggetto, prodottoID, versioneSw, testo, then
            // pathFile1 to pathFile3, exactly as declared. Swapping two ints would still compile
            // and serialize but send the wrong values.
            object[] results = this.Invoke("TicketNew", new object[] {
                        pw,
                        clienteID,
                        tipo,
                        oggetto,
                        prodottoID,
                        versioneSw,
                        testo,
                        pathFile1,
                        pathFile2,
                        pathFile3});
            // The int is unboxed from the first reply value; a null there would throw
            // NullReferenceException and a different boxed type InvalidCastException.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Shorthand that forwards every argument plus a null userState.
        /// </summary>
        public void TicketNewAsync(string pw, int clienteID, int tipo, string oggetto, int prodottoID, string versioneSw, string testo, string pathFile1, string pathFile2, string pathFile3) {
            this.TicketNewAsync(pw, clienteID, tipo, oggetto, prodottoID, versioneSw, testo, pathFile1, pathFile2, pathFile3, null);
        }
        
        /// <summary>
        /// Full asynchronous form; same ten arguments plus userState, which is echoed back on
        /// TicketNewCompleted.
        /// </summary>
        public void TicketNewAsync(string pw, int clienteID, int tipo, string oggetto, int prodottoID, string versioneSw, string testo, string pathFile1, string pathFile2, string pathFile3, object userState) {
            // Created only when the field is still null, so the first call pays the allocation and
            // later calls reuse it.
            if ((this.TicketNewOperationCompleted == null)) {
                this.TicketNewOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketNewOperationCompleted);
            }
            // Starts the request without blocking; the int result is read later from the event
            // args, not returned here.
            this.InvokeAsync("TicketNew", new object[] {
                        pw,
                        clienteID,
                        tipo,
                        oggetto,
                        prodottoID,
                        versioneSw,
                        testo,
                        pathFile1,
                        pathFile2,
                        pathFile3}, this.TicketNewOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for TicketNew; wraps the outcome in TicketNewCompletedEventArgs and
        /// raises TicketNewCompleted if subscribed.
        /// </summary>
        private void OnTicketNewOperationCompleted(object arg) {
            if ((this.TicketNewCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TicketNewCompleted(this, new TicketNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Appends to an existing ticket identified by idTicket; parameter names become the child
        /// element names in the wrapped request, so renaming one changes the XML the service
        /// receives.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/TicketAppendIssue", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int TicketAppendIssue(string pw, int idTicket, string testo, string pathFile1, string pathFile2, string pathFile3) {
            // Six values in declaration order: pw, idTicket, testo and the three path strings.
            object[] results = this.Invoke("TicketAppendIssue", new object[] {
                        pw,
                        idTicket,
                        testo,
                        pathFile1,
                        pathFile2,
                        pathFile3});
            // First reply value unboxed as int; the meaning of the number is defined by the
            // service, not by this client.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void TicketAppendIssueAsync(string pw, int idTicket, string testo, string pathFile1, string pathFile2, string pathFile3) {
            this.TicketAppendIssueAsync(pw, idTicket, testo, pathFile1, pathFile2, pathFile3, null);
        }
        
        /// <summary>
        /// Asynchronous form of TicketAppendIssue; completion is reported through
        /// TicketAppendIssueCompleted.
        /// </summary>
        public void TicketAppendIssueAsync(string pw, int idTicket, string testo, string pathFile1, string pathFile2, string pathFile3, object userState) {
            // Lazy, one-time creation of the callback delegate for this operation.
            if ((this.TicketAppendIssueOperationCompleted == null)) {
                this.TicketAppendIssueOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketAppendIssueOperationCompleted);
            }
            // Same argument order as the blocking form; only the completion callback and userState
            // are added.
            this.InvokeAsync("TicketAppendIssue", new object[] {
                        pw,
                        idTicket,
                        testo,
                        pathFile1,
                        pathFile2,
                        pathFile3}, this.TicketAppendIssueOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for TicketAppendIssue; does nothing when TicketAppendIssueCompleted
        /// has no subscriber.
        /// </summary>
        private void OnTicketAppendIssueOperationCompleted(object arg) {
            if ((this.TicketAppendIssueCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Forwards the full result array and status flags into the operation-specific args
                // object.
                this.TicketAppendIssueCompleted(this, new TicketAppendIssueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Like TicketAppendIssue, but adds operatore and the bool chiudi, both sent as wrapped
        /// child elements after the path strings.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/TicketAppendAnswer", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int TicketAppendAnswer(string pw, int idTicket, string testo, string pathFile1, string pathFile2, string pathFile3, int operatore, bool chiudi) {
            // Eight values in signature order; chiudi is boxed as bool and serialized as an XML
            // boolean.
            object[] results = this.Invoke("TicketAppendAnswer", new object[] {
                        pw,
                        idTicket,
                        testo,
                        pathFile1,
                        pathFile2,
                        pathFile3,
                        operatore,
                        chiudi});
            // The int result is taken from the first reply value; a fault from the service has
            // already been thrown by Invoke before this line runs.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void TicketAppendAnswerAsync(string pw, int idTicket, string testo, string pathFile1, string pathFile2, string pathFile3, int operatore, bool chiudi) {
            this.TicketAppendAnswerAsync(pw, idTicket, testo, pathFile1, pathFile2, pathFile3, operatore, chiudi, null);
        }
        
        /// <summary>
        /// Asynchronous TicketAppendAnswer; the caller's userState returns as UserState on
        /// TicketAppendAnswerCompleted.
        /// </summary>
        public void TicketAppendAnswerAsync(string pw, int idTicket, string testo, string pathFile1, string pathFile2, string pathFile3, int operatore, bool chiudi, object userState) {
            // Builds the callback once and keeps it for later calls on this client.
            if ((this.TicketAppendAnswerOperationCompleted == null)) {
                this.TicketAppendAnswerOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketAppendAnswerOperationCompleted);
            }
            // Argument order must stay identical to the blocking method, since both go through the
            // same operation metadata.
            this.InvokeAsync("TicketAppendAnswer", new object[] {
                        pw,
                        idTicket,
                        testo,
                        pathFile1,
                        pathFile2,
                        pathFile3,
                        operatore,
                        chiudi}, this.TicketAppendAnswerOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for TicketAppendAnswer asynchronous calls.
        /// </summary>
        private void OnTicketAppendAnswerOperationCompleted(object arg) {
            if ((this.TicketAppendAnswerCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error set means Results should not be trusted; the args object carries both for
                // the subscriber to decide.
                this.TicketAppendAnswerCompleted(this, new TicketAppendAnswerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends a new state as a plain int rather than the StatoTicket enum used by the listing
        /// call, so no enum name conversion happens on this path.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/TicketChangeState", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int TicketChangeState(string pw, int idTicket, int newState) {
            // Three values: pw, idTicket, newState.
            object[] results = this.Invoke("TicketChangeState", new object[] {
                        pw,
                        idTicket,
                        newState});
            // The reply's first value, unboxed as int.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void TicketChangeStateAsync(string pw, int idTicket, int newState) {
            this.TicketChangeStateAsync(pw, idTicket, newState, null);
        }
        
        /// <summary>
        /// Asynchronous TicketChangeState; result arrives on TicketChangeStateCompleted.
        /// </summary>
        public void TicketChangeStateAsync(string pw, int idTicket, int newState, object userState) {
            // Callback delegate cached after first use.
            if ((this.TicketChangeStateOperationCompleted == null)) {
                this.TicketChangeStateOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketChangeStateOperationCompleted);
            }
            // Starts the request and returns immediately.
            this.InvokeAsync("TicketChangeState", new object[] {
                        pw,
                        idTicket,
                        newState}, this.TicketChangeStateOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for TicketChangeState; raises the event only when subscribed.
        /// </summary>
        private void OnTicketChangeStateOperationCompleted(object arg) {
            if ((this.TicketChangeStateCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TicketChangeStateCompleted(this, new TicketChangeStateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The bool pubblico is sent as an XML boolean in the wrapped request for
        /// TicketChangeVisibility.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/TicketChangeVisibility", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int TicketChangeVisibility(string pw, int idTicket, bool pubblico) {
            // Three values in declaration order: pw, idTicket, pubblico.
            object[] results = this.Invoke("TicketChangeVisibility", new object[] {
                        pw,
                        idTicket,
                        pubblico});
            // The int result is unboxed from the first reply value.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void TicketChangeVisibilityAsync(string pw, int idTicket, bool pubblico) {
            this.TicketChangeVisibilityAsync(pw, idTicket, pubblico, null);
        }
        
        /// <summary>
        /// Asynchronous TicketChangeVisibility reporting through TicketChangeVisibilityCompleted.
        /// </summary>
        public void TicketChangeVisibilityAsync(string pw, int idTicket, bool pubblico, object userState) {
            // One-time creation of the callback delegate.
            if ((this.TicketChangeVisibilityOperationCompleted == null)) {
                this.TicketChangeVisibilityOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketChangeVisibilityOperationCompleted);
            }
            // Same arguments as the blocking call, plus the callback and userState.
            this.InvokeAsync("TicketChangeVisibility", new object[] {
                        pw,
                        idTicket,
                        pubblico}, this.TicketChangeVisibilityOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for TicketChangeVisibility.
        /// </summary>
        private void OnTicketChangeVisibilityOperationCompleted(object arg) {
            if ((this.TicketChangeVisibilityCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TicketChangeVisibilityCompleted(this, new TicketChangeVisibilityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Query operation: returns the bool read from the reply instead of an int.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/TicketIsPubblico", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool TicketIsPubblico(string pw, int ticketID) {
            // Two values: pw and ticketID.
            object[] results = this.Invoke("TicketIsPubblico", new object[] {
                        pw,
                        ticketID});
            // Unboxes a bool; a null first value would throw NullReferenceException rather than
            // yield false.
            return ((bool)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void TicketIsPubblicoAsync(string pw, int ticketID) {
            this.TicketIsPubblicoAsync(pw, ticketID, null);
        }
        
        /// <summary>
        /// Asynchronous TicketIsPubblico; the bool arrives later via TicketIsPubblicoCompleted.
        /// </summary>
        public void TicketIsPubblicoAsync(string pw, int ticketID, object userState) {
            // Callback cached on first use.
            if ((this.TicketIsPubblicoOperationCompleted == null)) {
                this.TicketIsPubblicoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketIsPubblicoOperationCompleted);
            }
            // Non-blocking start of the query.
            this.InvokeAsync("TicketIsPubblico", new object[] {
                        pw,
                        ticketID}, this.TicketIsPubblicoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for TicketIsPubblico.
        /// </summary>
        private void OnTicketIsPubblicoOperationCompleted(object arg) {
            if ((this.TicketIsPubblicoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TicketIsPubblicoCompleted(this, new TicketIsPubblicoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The only ticket operation here with no return value; the reply carries no data to read.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/TicketClose", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void TicketClose(string pw, int idTicket) {
            // The Invoke result is discarded; the call still blocks until the server replies and
            // still throws on a SOAP fault, so returning normally means the service reported no
            // fault.
            this.Invoke("TicketClose", new object[] {
                        pw,
                        idTicket});
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void TicketCloseAsync(string pw, int idTicket) {
            this.TicketCloseAsync(pw, idTicket, null);
        }
        
        /// <summary>
        /// Asynchronous TicketClose; completion is signalled through TicketCloseCompleted.
        /// </summary>
        public void TicketCloseAsync(string pw, int idTicket, object userState) {
            // Callback built on first use and reused.
            if ((this.TicketCloseOperationCompleted == null)) {
                this.TicketCloseOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketCloseOperationCompleted);
            }
            // Starts the close request without waiting.
            this.InvokeAsync("TicketClose", new object[] {
                        pw,
                        idTicket}, this.TicketCloseOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for TicketClose.
        /// </summary>
        private void OnTicketCloseOperationCompleted(object arg) {
            if ((this.TicketCloseCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Uses the plain AsyncCompletedEventArgs because there is no return value;
                // invokeArgs.Results is ignored and only Error, Cancelled and UserState reach the
                // subscriber.
                this.TicketCloseCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Delete by ticketID; returns an int read from the reply.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/TicketDelete", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int TicketDelete(string pw, int ticketID) {
            // Two values: pw and ticketID.
            object[] results = this.Invoke("TicketDelete", new object[] {
                        pw,
                        ticketID});
            // Unboxes the first reply value as int.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void TicketDeleteAsync(string pw, int ticketID) {
            this.TicketDeleteAsync(pw, ticketID, null);
        }
        
        /// <summary>
        /// Asynchronous TicketDelete reporting through TicketDeleteCompleted.
        /// </summary>
        public void TicketDeleteAsync(string pw, int ticketID, object userState) {
            // Lazily creates the callback the first time.
            if ((this.TicketDeleteOperationCompleted == null)) {
                this.TicketDeleteOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketDeleteOperationCompleted);
            }
            // Non-blocking start; a failure appears as Error on the event.
            this.InvokeAsync("TicketDelete", new object[] {
                        pw,
                        ticketID}, this.TicketDeleteOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for TicketDelete.
        /// </summary>
        private void OnTicketDeleteOperationCompleted(object arg) {
            if ((this.TicketDeleteCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TicketDeleteCompleted(this, new TicketDeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Check operation taking a customer id and a software id and returning a bool.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/IsTicketGenerabile", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsTicketGenerabile(string pw, int clienteID, int softwareID) {
            // Three values in order: pw, clienteID, softwareID. Swapping the two ints compiles but
            // asks about the wrong pair.
            object[] results = this.Invoke("IsTicketGenerabile", new object[] {
                        pw,
                        clienteID,
                        softwareID});
            // Unboxes the bool from the first reply value.
            return ((bool)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void IsTicketGenerabileAsync(string pw, int clienteID, int softwareID) {
            this.IsTicketGenerabileAsync(pw, clienteID, softwareID, null);
        }
        
        /// <summary>
        /// Asynchronous IsTicketGenerabile; bool result arrives on IsTicketGenerabileCompleted.
        /// </summary>
        public void IsTicketGenerabileAsync(string pw, int clienteID, int softwareID, object userState) {
            // Callback cached after the first call.
            if ((this.IsTicketGenerabileOperationCompleted == null)) {
                this.IsTicketGenerabileOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsTicketGenerabileOperationCompleted);
            }
            // Starts the check without blocking.
            this.InvokeAsync("IsTicketGenerabile", new object[] {
                        pw,
                        clienteID,
                        softwareID}, this.IsTicketGenerabileOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for IsTicketGenerabile.
        /// </summary>
        private void OnIsTicketGenerabileOperationCompleted(object arg) {
            if ((this.IsTicketGenerabileCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsTicketGenerabileCompleted(this, new IsTicketGenerabileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// A separate operation from IsTicketGenerabile: the third value is a ticket id. Its
        /// parameter is spelled TicketID, and that spelling becomes the XML element name, so it
        /// must match the service exactly.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/IsTicketGenerabile2", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsTicketGenerabile2(string pw, int clienteID, int TicketID) {
            // Three values: pw, clienteID, TicketID.
            object[] results = this.Invoke("IsTicketGenerabile2", new object[] {
                        pw,
                        clienteID,
                        TicketID});
            // Unboxes the bool result.
            return ((bool)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void IsTicketGenerabile2Async(string pw, int clienteID, int TicketID) {
            this.IsTicketGenerabile2Async(pw, clienteID, TicketID, null);
        }
        
        /// <summary>
        /// Asynchronous IsTicketGenerabile2, reporting through IsTicketGenerabile2Completed.
        /// </summary>
        public void IsTicketGenerabile2Async(string pw, int clienteID, int TicketID, object userState) {
            // One-time creation of the callback delegate.
            if ((this.IsTicketGenerabile2OperationCompleted == null)) {
                this.IsTicketGenerabile2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsTicketGenerabile2OperationCompleted);
            }
            // Same three values as the blocking form.
            this.InvokeAsync("IsTicketGenerabile2", new object[] {
                        pw,
                        clienteID,
                        TicketID}, this.IsTicketGenerabile2OperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for IsTicketGenerabile2.
        /// </summary>
        private void OnIsTicketGenerabile2OperationCompleted(object arg) {
            if ((this.IsTicketGenerabile2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsTicketGenerabile2Completed(this, new IsTicketGenerabile2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Looks up an int for the given clienteID; how an absent value is encoded is up to the
        /// service.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/GetPrimoSoftwareAttivoCliente", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int GetPrimoSoftwareAttivoCliente(string pw, int clienteID) {
            // Two values: pw and clienteID.
            object[] results = this.Invoke("GetPrimoSoftwareAttivoCliente", new object[] {
                        pw,
                        clienteID});
            // Unboxes the int from the first reply value.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void GetPrimoSoftwareAttivoClienteAsync(string pw, int clienteID) {
            this.GetPrimoSoftwareAttivoClienteAsync(pw, clienteID, null);
        }
        
        /// <summary>
        /// Asynchronous GetPrimoSoftwareAttivoCliente; result comes through
        /// GetPrimoSoftwareAttivoClienteCompleted.
        /// </summary>
        public void GetPrimoSoftwareAttivoClienteAsync(string pw, int clienteID, object userState) {
            // Callback cached on first use.
            if ((this.GetPrimoSoftwareAttivoClienteOperationCompleted == null)) {
                this.GetPrimoSoftwareAttivoClienteOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetPrimoSoftwareAttivoClienteOperationCompleted);
            }
            // Non-blocking start of the lookup.
            this.InvokeAsync("GetPrimoSoftwareAttivoCliente", new object[] {
                        pw,
                        clienteID}, this.GetPrimoSoftwareAttivoClienteOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for GetPrimoSoftwareAttivoCliente.
        /// </summary>
        private void OnGetPrimoSoftwareAttivoClienteOperationCompleted(object arg) {
            if ((this.GetPrimoSoftwareAttivoClienteCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetPrimoSoftwareAttivoClienteCompleted(this, new GetPrimoSoftwareAttivoClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Updates the main fields of a ticket in one request; stato here is an int, unlike the
        /// StatoTicket enum used by the listing call.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/TicketMainUpdate", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int TicketMainUpdate(string pw, int idTicket, string oggetto, int idProdotto, string versioneSW, int tipo, int stato) {
            // Seven values in order: pw, idTicket, oggetto, idProdotto, versioneSW, tipo, stato.
            // Any reorder shifts values onto the wrong fields on the server.
            object[] results = this.Invoke("TicketMainUpdate", new object[] {
                        pw,
                        idTicket,
                        oggetto,
                        idProdotto,
                        versioneSW,
                        tipo,
                        stato});
            // Unboxes the int result from the first reply value.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void TicketMainUpdateAsync(string pw, int idTicket, string oggetto, int idProdotto, string versioneSW, int tipo, int stato) {
            this.TicketMainUpdateAsync(pw, idTicket, oggetto, idProdotto, versioneSW, tipo, stato, null);
        }
        
        /// <summary>
        /// Asynchronous TicketMainUpdate reporting through TicketMainUpdateCompleted.
        /// </summary>
        public void TicketMainUpdateAsync(string pw, int idTicket, string oggetto, int idProdotto, string versioneSW, int tipo, int stato, object userState) {
            // Callback created once per client.
            if ((this.TicketMainUpdateOperationCompleted == null)) {
                this.TicketMainUpdateOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketMainUpdateOperationCompleted);
            }
            // Same seven values as the blocking call.
            this.InvokeAsync("TicketMainUpdate", new object[] {
                        pw,
                        idTicket,
                        oggetto,
                        idProdotto,
                        versioneSW,
                        tipo,
                        stato}, this.TicketMainUpdateOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for TicketMainUpdate.
        /// </summary>
        private void OnTicketMainUpdateOperationCompleted(object arg) {
            if ((this.TicketMainUpdateCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TicketMainUpdateCompleted(this, new TicketMainUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Edits one detail entry addressed by idDetail, not by ticket id.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/TicketDetailUpdate", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int TicketDetailUpdate(string pw, int idDetail, string testo) {
            // Three values: pw, idDetail, testo.
            object[] results = this.Invoke("TicketDetailUpdate", new object[] {
                        pw,
                        idDetail,
                        testo});
            // Unboxes the int result.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void TicketDetailUpdateAsync(string pw, int idDetail, string testo) {
            this.TicketDetailUpdateAsync(pw, idDetail, testo, null);
        }
        
        /// <summary>
        /// Asynchronous TicketDetailUpdate; completion goes to TicketDetailUpdateCompleted.
        /// </summary>
        public void TicketDetailUpdateAsync(string pw, int idDetail, string testo, object userState) {
            // Lazily creates the callback.
            if ((this.TicketDetailUpdateOperationCompleted == null)) {
                this.TicketDetailUpdateOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketDetailUpdateOperationCompleted);
            }
            // Starts the update without waiting.
            this.InvokeAsync("TicketDetailUpdate", new object[] {
                        pw,
                        idDetail,
                        testo}, this.TicketDetailUpdateOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for TicketDetailUpdate.
        /// </summary>
        private void OnTicketDetailUpdateOperationCompleted(object arg) {
            if ((this.TicketDetailUpdateCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TicketDetailUpdateCompleted(this, new TicketDetailUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Deletes one detail entry by detailID.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/TicketDetailDelete", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int TicketDetailDelete(string pw, int detailID) {
            // Two values: pw and detailID.
            object[] results = this.Invoke("TicketDetailDelete", new object[] {
                        pw,
                        detailID});
            // Unboxes the int result.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void TicketDetailDeleteAsync(string pw, int detailID) {
            this.TicketDetailDeleteAsync(pw, detailID, null);
        }
        
        /// <summary>
        /// Asynchronous TicketDetailDelete reporting through TicketDetailDeleteCompleted.
        /// </summary>
        public void TicketDetailDeleteAsync(string pw, int detailID, object userState) {
            // Callback built on first use.
            if ((this.TicketDetailDeleteOperationCompleted == null)) {
                this.TicketDetailDeleteOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTicketDetailDeleteOperationCompleted);
            }
            // Non-blocking start of the delete.
            this.InvokeAsync("TicketDetailDelete", new object[] {
                        pw,
                        detailID}, this.TicketDetailDeleteOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for TicketDetailDelete.
        /// </summary>
        private void OnTicketDetailDeleteOperationCompleted(object arg) {
            if ((this.TicketDetailDeleteCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TicketDetailDeleteCompleted(this, new TicketDetailDeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends five ratings as byte, so each can only be 0 to 255; nothing here enforces a
        /// narrower scale, and any limit is left to the service.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/AddFeedback", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddFeedback(string pw, byte softwareRating, byte assistanceRating, byte manualsRating, byte otherRating, byte globalRating, string softwareImprove, string softwareDevelope, string notes, int userID) {
            // Ten values in declaration order: pw, the five ratings, the three free-text strings
            // and userID.
            object[] results = this.Invoke("AddFeedback", new object[] {
                        pw,
                        softwareRating,
                        assistanceRating,
                        manualsRating,
                        otherRating,
                        globalRating,
                        softwareImprove,
                        softwareDevelope,
                        notes,
                        userID});
            // Unboxes the int result from the first reply value.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards every argument with a null userState.
        /// </summary>
        public void AddFeedbackAsync(string pw, byte softwareRating, byte assistanceRating, byte manualsRating, byte otherRating, byte globalRating, string softwareImprove, string softwareDevelope, string notes, int userID) {
            this.AddFeedbackAsync(pw, softwareRating, assistanceRating, manualsRating, otherRating, globalRating, softwareImprove, softwareDevelope, notes, userID, null);
        }
        
        /// <summary>
        /// Asynchronous AddFeedback; result reported through AddFeedbackCompleted.
        /// </summary>
        public void AddFeedbackAsync(string pw, byte softwareRating, byte assistanceRating, byte manualsRating, byte otherRating, byte globalRating, string softwareImprove, string softwareDevelope, string notes, int userID, object userState) {
            // Callback cached after the first call.
            if ((this.AddFeedbackOperationCompleted == null)) {
                this.AddFeedbackOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddFeedbackOperationCompleted);
            }
            // Same ten values as the blocking form, plus the callback and userState.
            this.InvokeAsync("AddFeedback", new object[] {
                        pw,
                        softwareRating,
                        assistanceRating,
                        manualsRating,
                        otherRating,
                        globalRating,
                        softwareImprove,
                        softwareDevelope,
                        notes,
                        userID}, this.AddFeedbackOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for AddFeedback; raises AddFeedbackCompleted only when subscribed.
        /// </summary>
        private void OnAddFeedbackOperationCompleted(object arg) {
            if ((this.AddFeedbackCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddFeedbackCompleted(this, new AddFeedbackCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Acts on a single feedback entry identified by feedbackID and returns an int.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/SetFeedbackPrivato", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int SetFeedbackPrivato(string pw, int feedbackID) {
            // Two values: pw and feedbackID.
            object[] results = this.Invoke("SetFeedbackPrivato", new object[] {
                        pw,
                        feedbackID});
            // Unboxes the int result.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void SetFeedbackPrivatoAsync(string pw, int feedbackID) {
            this.SetFeedbackPrivatoAsync(pw, feedbackID, null);
        }
        
        /// <summary>
        /// Asynchronous SetFeedbackPrivato; the callback points to
        /// OnSetFeedbackPrivatoOperationCompleted.
        /// </summary>
        public void SetFeedbackPrivatoAsync(string pw, int feedbackID, object userState) {
            // Callback delegate created once and reused on later calls.
            if ((this.SetFeedbackPrivatoOperationCompleted == null)) {
                this.SetFeedbackPrivatoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSetFeedbackPrivatoOperationCompleted);
            }
            // Starts the request without blocking; userState is echoed back when it completes.
            this.InvokeAsync("SetFeedbackPrivato", new object[] {
                        pw,
                        feedbackID}, this.SetFeedbackPrivatoOperationCompleted, userState);
        }
    }
}
