/*
 * Client proxy for a SOAP web service: each remote operation has a blocking method that calls
 * Invoke and casts the first element of the returned array, plus two asynchronous overloads that
 * start InvokeAsync and report back through an event. The short async overload only forwards to
 * the long one with a null userState. The long overload creates, on first use, a
 * SendOrPostCallback cached in a field owned by that operation, and InvokeAsync calls it once the
 * reply or an error arrives. That callback casts its argument to InvokeCompletedEventArgs, copies
 * it into a typed completed-event args object and raises the operation's event only when a handler
 * is attached. Endpoint URL, credentials and timeouts are read from the SoapHttpClientProtocol
 * base instance, not passed through these methods.
 */
namespace Easy_HVSR.com.dormeto.www {
    public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/Login", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public DatiOperatore Login(string uid, string pwd) {
            // Invoke finds this method's SOAP attributes by the name string, so "Login" must match
            // the method name exactly. The array is written in order as the child elements of the
            // wrapped request, so its order must follow the parameter list. The call blocks the
            // current thread until the reply is parsed, and a SOAP fault or transport failure
            // comes out as an exception, never as a return value.
            object[] results = this.Invoke("Login", new object[] {
                        uid,
                        pwd});
            // Index 0 holds the return value, followed by any out parameters, and this operation
            // has none. The cast does not convert anything: an element of another type throws
            // InvalidCastException, while a null element simply returns null.
            return ((DatiOperatore)(results[0]));
        }
        
        /// <remarks/>
        public void LoginAsync(string uid, string pwd) {
            // With a null userState the completion carries no state object, so several Login calls
            // running at once cannot be told apart in the LoginCompleted handler; use the
            // three-argument overload when that matters.
            this.LoginAsync(uid, pwd, null);
        }
        
        /// <remarks/>
        public void LoginAsync(string uid, string pwd, object userState) {
            // The delegate is built once per proxy instance and then reused by every later
            // LoginAsync call, so all Login completions on this instance go through
            // OnLoginOperationCompleted.
            if ((this.LoginOperationCompleted == null)) {
                this.LoginOperationCompleted = new System.Threading.SendOrPostCallback(this.OnLoginOperationCompleted);
            }
            // InvokeAsync returns at once. The callback runs later through the synchronization
            // context that was current when this call was made, so in a UI application
            // LoginCompleted is raised on the thread that started the call. userState comes back
            // unchanged in the event arguments and also identifies the call for CancelAsync.
            this.InvokeAsync("Login", new object[] {
                        uid,
                        pwd}, this.LoginOperationCompleted, userState);
        }
        
        /// <summary>
        /// Receives the InvokeCompletedEventArgs that InvokeAsync produced, typed only as object
        /// because SendOrPostCallback takes an object, which is why the cast below is needed.
        /// </summary>
        private void OnLoginOperationCompleted(object arg) {
            // With no subscriber the reply is dropped, together with any Error it carries, so
            // nothing reports the outcome of an async Login unless LoginCompleted has a handler.
            if ((this.LoginCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState are passed through unchanged; a handler
                // should check Error and Cancelled before it relies on any result.
                this.LoginCompleted(this, new LoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/Logout", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool Logout(string pw, int id) {
            // The arguments are a string followed by an int, and the request writes them in that
            // order. Swapping them in the array would not fail at compile time, because the array
            // is typed object.
            object[] results = this.Invoke("Logout", new object[] {
                        pw,
                        id});
            // The bool cast unboxes results[0], so the element must be a boxed bool. A null
            // element makes the unboxing throw instead of reading as false.
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public void LogoutAsync(string pw, int id) {
            // Forwards with a null userState, exactly as the Login short overload does.
            this.LogoutAsync(pw, id, null);
        }
        
        /// <remarks/>
        public void LogoutAsync(string pw, int id, object userState) {
            // Logout has its own cached callback field, so LoginCompleted handlers never receive
            // Logout replies.
            if ((this.LogoutOperationCompleted == null)) {
                this.LogoutOperationCompleted = new System.Threading.SendOrPostCallback(this.OnLogoutOperationCompleted);
            }
            // The same pw and id pair as the blocking Logout, followed by the callback and the
            // caller's state, which InvokeAsync returns in the completion.
            this.InvokeAsync("Logout", new object[] {
                        pw,
                        id}, this.LogoutOperationCompleted, userState);
        }
        
        /// <summary>
        /// Called through the synchronization context that LogoutAsync captured, never directly by
        /// callers.
        /// </summary>
        private void OnLogoutOperationCompleted(object arg) {
            // A missing subscriber discards the bool result and any error.
            if ((this.LogoutCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The event fires once per completed or failed LogoutAsync call, with this proxy
                // as sender.
                this.LogoutCompleted(this, new LogoutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/IsOperatoreConnesso", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsOperatoreConnesso(string pw, int id) {
            // The same string-then-int argument shape as Logout; only the operation name, and
            // therefore the SOAPAction and wrapper element, differs.
            object[] results = this.Invoke("IsOperatoreConnesso", new object[] {
                        pw,
                        id});
            // Unboxes a bool exactly as Logout does, so a null or non-bool element throws rather
            // than giving a default.
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public void IsOperatoreConnessoAsync(string pw, int id) {
            // Null userState means the completion carries no state to match it to its call.
            this.IsOperatoreConnessoAsync(pw, id, null);
        }
        
        /// <remarks/>
        public void IsOperatoreConnessoAsync(string pw, int id, object userState) {
            // Created only on first use; later calls reuse the same delegate, which keeps one
            // bound method per operation for this instance.
            if ((this.IsOperatoreConnessoOperationCompleted == null)) {
                this.IsOperatoreConnessoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsOperatoreConnessoOperationCompleted);
            }
            // The request goes out in the background; the result arrives only through
            // IsOperatoreConnessoCompleted, never as a return value.
            this.InvokeAsync("IsOperatoreConnesso", new object[] {
                        pw,
                        id}, this.IsOperatoreConnessoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Unpacks the untyped completion argument for the IsOperatoreConnesso operation only.
        /// </summary>
        private void OnIsOperatoreConnessoOperationCompleted(object arg) {
            // The subscriber check happens at completion time, so a handler attached after the
            // async call but before the reply still receives it.
            if ((this.IsOperatoreConnessoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Cancelled and Error travel with the results, so a cancelled call still raises
                // this event.
                this.IsOperatoreConnessoCompleted(this, new IsOperatoreConnessoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/SetStatoConnessione", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool SetStatoConnessione(string pw, int id, bool connesso) {
            // Three values in order: the string, the int and the bool, which the serializer writes
            // as an XML boolean element inside the wrapped request.
            object[] results = this.Invoke("SetStatoConnessione", new object[] {
                        pw,
                        id,
                        connesso});
            // Like the other boolean operations, the reply element is unboxed directly, so it must
            // arrive as a bool.
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public void SetStatoConnessioneAsync(string pw, int id, bool connesso) {
            // Keeps the bool argument in third position and adds only a null state.
            this.SetStatoConnessioneAsync(pw, id, connesso, null);
        }
        
        /// <remarks/>
        public void SetStatoConnessioneAsync(string pw, int id, bool connesso, object userState) {
            // Separate callback field per operation, so SetStatoConnessioneCompleted and
            // IsOperatoreConnessoCompleted never mix even though both report a bool.
            if ((this.SetStatoConnessioneOperationCompleted == null)) {
                this.SetStatoConnessioneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSetStatoConnessioneOperationCompleted);
            }
            // The argument order must match the blocking SetStatoConnessione, because both
            // requests use the same wrapper element and parameter order.
            this.InvokeAsync("SetStatoConnessione", new object[] {
                        pw,
                        id,
                        connesso}, this.SetStatoConnessioneOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs on the context captured by SetStatoConnessioneAsync.
        /// </summary>
        private void OnSetStatoConnessioneOperationCompleted(object arg) {
            // Without a handler the reply, including any error, is dropped.
            if ((this.SetStatoConnessioneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Event arguments carry the caller's userState, which is how overlapping calls can
                // be matched to their replies.
                this.SetStatoConnessioneCompleted(this, new SetStatoConnessioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/CheckMainPwd", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CheckMainPwd(string pwd) {
            // A single-element array: the request wrapper contains exactly one child, the pwd
            // string.
            object[] results = this.Invoke("CheckMainPwd", new object[] {
                        pwd});
            // The reply must be a boxed bool; unboxing a null element throws.
            return ((bool)(results[0]));
        }
        
        /// <remarks/>
        public void CheckMainPwdAsync(string pwd) {
            // Adds a null userState and nothing else.
            this.CheckMainPwdAsync(pwd, null);
        }
        
        /// <remarks/>
        public void CheckMainPwdAsync(string pwd, object userState) {
            // The cached delegate is bound to this proxy instance, so each instance has its own
            // callback field.
            if ((this.CheckMainPwdOperationCompleted == null)) {
                this.CheckMainPwdOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCheckMainPwdOperationCompleted);
            }
            // Only pwd is sent; the outcome reaches the caller through CheckMainPwdCompleted.
            this.InvokeAsync("CheckMainPwd", new object[] {
                        pwd}, this.CheckMainPwdOperationCompleted, userState);
        }
        
        /// <summary>
        /// Translates the completion for CheckMainPwd; the other operations' events are untouched.
        /// </summary>
        private void OnCheckMainPwdOperationCompleted(object arg) {
            // A call made with no subscriber still reaches the service, but its answer is
            // discarded here.
            if ((this.CheckMainPwdCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error is set instead of a usable result when the call failed, so handlers must
                // check it first.
                this.CheckMainPwdCompleted(this, new CheckMainPwdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/GetDatiConnessioni", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetDatiConnessioni(string pw, int liv) {
            // The int travels as an XML int element next to the string; the wrapper element name
            // comes from the operation name.
            object[] results = this.Invoke("GetDatiConnessioni", new object[] {
                        pw,
                        liv});
            // The returned DataTable is a new object rebuilt on the client from the XML reply.
            // Editing its rows changes nothing on the service. A null element returns null, since
            // a reference cast does not throw on null.
            return ((System.Data.DataTable)(results[0]));
        }
        
        /// <remarks/>
        public void GetDatiConnessioniAsync(string pw, int liv) {
            // Forwards with a null state so the completion carries no caller data.
            this.GetDatiConnessioniAsync(pw, liv, null);
        }
        
        /// <remarks/>
        public void GetDatiConnessioniAsync(string pw, int liv, object userState) {
            // Lazily created, then shared by all GetDatiConnessioniAsync calls on this instance.
            if ((this.GetDatiConnessioniOperationCompleted == null)) {
                this.GetDatiConnessioniOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetDatiConnessioniOperationCompleted);
            }
            // Starts the request and returns; the table arrives in GetDatiConnessioniCompleted.
            this.InvokeAsync("GetDatiConnessioni", new object[] {
                        pw,
                        liv}, this.GetDatiConnessioniOperationCompleted, userState);
        }
        
        /// <summary>
        /// Receives the completion posted by InvokeAsync for the table request.
        /// </summary>
        private void OnGetDatiConnessioniOperationCompleted(object arg) {
            // No handler means the downloaded table is discarded.
            if ((this.GetDatiConnessioniCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results still hold the untyped array here; the typed event args object wraps it.
                this.GetDatiConnessioniCompleted(this, new GetDatiConnessioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/ReadDataSet", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataSet ReadDataSet(string pw) {
            // Only the string goes out; the whole DataSet comes back in one reply, so the blocking
            // call waits for all of it.
            object[] results = this.Invoke("ReadDataSet", new object[] {
                        pw});
            // The DataSet is deserialized from the reply and may contain several tables; a null
            // element returns null.
            return ((System.Data.DataSet)(results[0]));
        }
        
        /// <remarks/>
        public void ReadDataSetAsync(string pw) {
            // The short form with no caller state, like every other short async overload here.
            this.ReadDataSetAsync(pw, null);
        }
        
        /// <remarks/>
        public void ReadDataSetAsync(string pw, object userState) {
            // Each operation keeps its own callback, so ReadDataSetCompleted receives only DataSet
            // replies.
            if ((this.ReadDataSetOperationCompleted == null)) {
                this.ReadDataSetOperationCompleted = new System.Threading.SendOrPostCallback(this.OnReadDataSetOperationCompleted);
            }
            // The DataSet arrives through the completion event, never as a return value.
            this.InvokeAsync("ReadDataSet", new object[] {
                        pw}, this.ReadDataSetOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for the DataSet request.
        /// </summary>
        private void OnReadDataSetOperationCompleted(object arg) {
            // A dropped reply here discards the whole downloaded DataSet.
            if ((this.ReadDataSetCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // UserState is carried through so overlapping reads can be told apart.
                this.ReadDataSetCompleted(this, new ReadDataSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/GetFullTable", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetFullTable(string pw, string tableName) {
            // tableName is sent as given; nothing here checks it, so any check is up to the
            // service.
            object[] results = this.Invoke("GetFullTable", new object[] {
                        pw,
                        tableName});
            // A reference cast: a null element returns null and an element of another type throws
            // InvalidCastException.
            return ((System.Data.DataTable)(results[0]));
        }
        
        /// <remarks/>
        public void GetFullTableAsync(string pw, string tableName) {
            // Passes the same two strings with a null state.
            this.GetFullTableAsync(pw, tableName, null);
        }
        
        /// <remarks/>
        public void GetFullTableAsync(string pw, string tableName, object userState) {
            // Same one-time delegate creation as the other operations.
            if ((this.GetFullTableOperationCompleted == null)) {
                this.GetFullTableOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetFullTableOperationCompleted);
            }
            // Both strings are written in parameter order inside the wrapper element.
            this.InvokeAsync("GetFullTable", new object[] {
                        pw,
                        tableName}, this.GetFullTableOperationCompleted, userState);
        }
        
        /// <summary>
        /// Receives the finished GetFullTable call.
        /// </summary>
        private void OnGetFullTableOperationCompleted(object arg) {
            // A GetFullTableAsync call with no subscriber still transfers the table, which is then
            // discarded here.
            if ((this.GetFullTableCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Wraps the results for the table-specific event.
                this.GetFullTableCompleted(this, new GetFullTableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/EmailUtenti", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string EmailUtenti() {
            // An empty array rather than null: this operation has no parameters, so the request
            // wrapper element has no children.
            object[] results = this.Invoke("EmailUtenti", new object[0]);
            // A null element returns null here, since casting null to string does not throw.
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void EmailUtentiAsync() {
            // Forwards with no state; the empty request makes every call of this operation look
            // the same.
            this.EmailUtentiAsync(null);
        }
        
        /// <remarks/>
        public void EmailUtentiAsync(object userState) {
            // Cached once; every EmailUtentiAsync call reuses it.
            if ((this.EmailUtentiOperationCompleted == null)) {
                this.EmailUtentiOperationCompleted = new System.Threading.SendOrPostCallback(this.OnEmailUtentiOperationCompleted);
            }
            // No arguments are sent; only the callback and the caller's state go with the request.
            this.InvokeAsync("EmailUtenti", new object[0], this.EmailUtentiOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for the EmailUtenti request.
        /// </summary>
        private void OnEmailUtentiOperationCompleted(object arg) {
            // Without a subscriber the returned string is lost.
            if ((this.EmailUtentiCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The string result stays inside Results until the typed args read it.
                this.EmailUtentiCompleted(this, new EmailUtentiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/EmailContact", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string EmailContact() {
            // The same parameterless shape as EmailUtenti; only the operation name, and so the
            // SOAPAction, differs.
            object[] results = this.Invoke("EmailContact", new object[0]);
            // A null element returns null; a non-string element throws InvalidCastException.
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void EmailContactAsync() {
            // Null state, as in the other short forms.
            this.EmailContactAsync(null);
        }
        
        /// <remarks/>
        public void EmailContactAsync(object userState) {
            // EmailContact has its own callback field, so EmailUtentiCompleted handlers never see
            // these replies.
            if ((this.EmailContactOperationCompleted == null)) {
                this.EmailContactOperationCompleted = new System.Threading.SendOrPostCallback(this.OnEmailContactOperationCompleted);
            }
            // The empty array must stay empty to match the parameterless operation.
            this.InvokeAsync("EmailContact", new object[0], this.EmailContactOperationCompleted, userState);
        }
        
        /// <summary>
        /// Receives the result of the parameterless EmailContact call.
        /// </summary>
        private void OnEmailContactOperationCompleted(object arg) {
            // No subscriber, no delivery; errors are dropped as well.
            if ((this.EmailContactCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Cancelled is reported too, so handlers should check it before reading the
                // string.
                this.EmailContactCompleted(this, new EmailContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/EmailNewsletter", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string EmailNewsletter() {
            // A request with no parameters; the reply's single element becomes the return value.
            object[] results = this.Invoke("EmailNewsletter", new object[0]);
            // Returns null when the reply element is null.
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void EmailNewsletterAsync() {
            // Null userState; replies cannot be told apart by state.
            this.EmailNewsletterAsync(null);
        }
        
        /// <remarks/>
        public void EmailNewsletterAsync(object userState) {
            // One delegate per instance, created on the first asynchronous call.
            if ((this.EmailNewsletterOperationCompleted == null)) {
                this.EmailNewsletterOperationCompleted = new System.Threading.SendOrPostCallback(this.OnEmailNewsletterOperationCompleted);
            }
            // Returns at once; the string arrives through EmailNewsletterCompleted.
            this.InvokeAsync("EmailNewsletter", new object[0], this.EmailNewsletterOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion path for the EmailNewsletter request.
        /// </summary>
        private void OnEmailNewsletterOperationCompleted(object arg) {
            // The check runs when the reply arrives, not when the call starts.
            if ((this.EmailNewsletterCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error is filled instead of a result when the request failed.
                this.EmailNewsletterCompleted(this, new EmailNewsletterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/EmailAssistenza", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string EmailAssistenza() {
            // An empty parameter array, so the request is only the wrapper element.
            object[] results = this.Invoke("EmailAssistenza", new object[0]);
            // A reference cast on the first element, with no conversion of other types.
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void EmailAssistenzaAsync() {
            // The short form, passing a null state.
            this.EmailAssistenzaAsync(null);
        }
        
        /// <remarks/>
        public void EmailAssistenzaAsync(object userState) {
            // Per-operation field; the EmailAssistenza replies stay separate from the other
            // parameterless string operations.
            if ((this.EmailAssistenzaOperationCompleted == null)) {
                this.EmailAssistenzaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnEmailAssistenzaOperationCompleted);
            }
            // Sends the empty request and hands the caller's state to InvokeAsync.
            this.InvokeAsync("EmailAssistenza", new object[0], this.EmailAssistenzaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Receives the finished EmailAssistenza call.
        /// </summary>
        private void OnEmailAssistenzaOperationCompleted(object arg) {
            // Replies and errors are discarded when nobody subscribes.
            if ((this.EmailAssistenzaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Passes the four completion values through unchanged.
                this.EmailAssistenzaCompleted(this, new EmailAssistenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/EmailRegistrazione", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string EmailRegistrazione() {
            // The last of the parameterless string operations; it is called the same way as the
            // other four.
            object[] results = this.Invoke("EmailRegistrazione", new object[0]);
            // A null element returns null without an exception.
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void EmailRegistrazioneAsync() {
            // Forwards with no caller state.
            this.EmailRegistrazioneAsync(null);
        }
        
        /// <remarks/>
        public void EmailRegistrazioneAsync(object userState) {
            // Lazily created and cached on this instance.
            if ((this.EmailRegistrazioneOperationCompleted == null)) {
                this.EmailRegistrazioneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnEmailRegistrazioneOperationCompleted);
            }
            // The string arrives only through EmailRegistrazioneCompleted.
            this.InvokeAsync("EmailRegistrazione", new object[0], this.EmailRegistrazioneOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for EmailRegistrazione.
        /// </summary>
        private void OnEmailRegistrazioneOperationCompleted(object arg) {
            // With no handler the string is lost.
            if ((this.EmailRegistrazioneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Handlers should check Error and Cancelled before using the result.
                this.EmailRegistrazioneCompleted(this, new EmailRegistrazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/UpdateSetting", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int UpdateSetting(string pw, int giorniDelOrdini, int giorniAvvisoScadenza, int giorniDurataAvvisoScadenza, string codiceFattura, bool prefissoFattura, int giorniLogSessioni, int giorniValPreventivo, int maxCambiLicenza, decimal costoLimiteAggiornamenti) {
            // Ten values in parameter order. The decimal is written as an XML decimal, so its
            // digits are sent without floating-point rounding, and the bool and ints as XML
            // boolean and int elements. Because parameter names become the XML element names,
            // renaming a parameter changes the request the service sees.
            object[] results = this.Invoke("UpdateSetting", new object[] {
                        pw,
                        giorniDelOrdini,
                        giorniAvvisoScadenza,
                        giorniDurataAvvisoScadenza,
                        codiceFattura,
                        prefissoFattura,
                        giorniLogSessioni,
                        giorniValPreventivo,
                        maxCambiLicenza,
                        costoLimiteAggiornamenti});
            // Unboxes an int, so the reply element must be a boxed int; a null element throws.
            return ((int)(results[0]));
        }
        
        /// <remarks/>
        public void UpdateSettingAsync(string pw, int giorniDelOrdini, int giorniAvvisoScadenza, int giorniDurataAvvisoScadenza, string codiceFattura, bool prefissoFattura, int giorniLogSessioni, int giorniValPreventivo, int maxCambiLicenza, decimal costoLimiteAggiornamenti) {
            // All ten values are passed through in the same order, with a null state added at the
            // end.
            this.UpdateSettingAsync(pw, giorniDelOrdini, giorniAvvisoScadenza, giorniDurataAvvisoScadenza, codiceFattura, prefissoFattura, giorniLogSessioni, giorniValPreventivo, maxCambiLicenza, costoLimiteAggiornamenti, null);
        }
        
        /// <remarks/>
        public void UpdateSettingAsync(string pw, int giorniDelOrdini, int giorniAvvisoScadenza, int giorniDurataAvvisoScadenza, string codiceFattura, bool prefissoFattura, int giorniLogSessioni, int giorniValPreventivo, int maxCambiLicenza, decimal costoLimiteAggiornamenti, object userState) {
            // UpdateSetting has its own cached delegate, so its completions never reach the
            // handlers of other int-returning operations.
            if ((this.UpdateSettingOperationCompleted == null)) {
                this.UpdateSettingOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateSettingOperationCompleted);
            }
            // The array must list the ten values in the same order as the blocking UpdateSetting,
            // since both produce the same wrapped request.
            this.InvokeAsync("UpdateSetting", new object[] {
                        pw,
                        giorniDelOrdini,
                        giorniAvvisoScadenza,
                        giorniDurataAvvisoScadenza,
                        codiceFattura,
                        prefissoFattura,
                        giorniLogSessioni,
                        giorniValPreventivo,
                        maxCambiLicenza,
                        costoLimiteAggiornamenti}, this.UpdateSettingOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs on the context captured by UpdateSettingAsync.
        /// </summary>
        private void OnUpdateSettingOperationCompleted(object arg) {
            // A missing subscriber discards the int result and any error.
            if ((this.UpdateSettingCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The int stays boxed inside Results; only the typed args class reads it.
                this.UpdateSettingCompleted(this, new UpdateSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/UpdateDormeTo", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int UpdateDormeTo(string pw, string denominazione, string descrSede1, string indirizzo, string località, string descrSede2, string indirizzo2, string località2, string telefono, string fax, string web, string email, string skype, string partitaIVA, string codiceFiscale, string Banca, string ABI, string CAB, string conto, string IBAN, string respComm, string emailUtenti, string telAssistenza, string emailAssistenza, string emailRegistrazione, string emailContact, string emailNewsletter, string telEN, string telES, string telFR, string telRO, int CMIH, int CMIM, int CMFH, int CMFM, int CPIH, int CPIM, int CPFH, int CPFM, int TMIH, int TMIM, int TMFH, int TMFM, int TPIH, int TPIM, int TPFH, int TPFM, string emailCntIT, string emailCntEN, string emailCntES, string emailCntFR, string emailCntRO, string SkypeIT, string SkypeEN, string SkypeES, string SkypeFR, string SkypeRO) {
            // Fifty-seven values in parameter order: thirty-one strings, then sixteen ints, then
            // ten strings. The array is typed object, so a misplaced element still compiles and
            // only shows up on the wire. Each parameter name, including the accented ones, becomes
            // an XML element name in the request.
            object[] results = this.Invoke("UpdateDormeTo", new object[] {
                        pw,
                        denominazione,
                        descrSede1,
                        indirizzo,
                        località,
                        descrSede2,
                        indirizzo2,
                        località2,
                        telefono,
                        fax,
                        web,
                        email,
                        skype,
                        partitaIVA,
                        codiceFiscale,
                        Banca,
                        ABI,
                        CAB,
                        conto,
                        IBAN,
                        respComm,
                        emailUtenti,
                        telAssistenza,
                        emailAssistenza,
                        emailRegistrazione,
                        emailContact,
                        emailNewsletter,
                        telEN,
                        telES,
                        telFR,
                        telRO,
                        CMIH,
                        CMIM,
                        CMFH,
                        CMFM,
                        CPIH,
                        CPIM,
                        CPFH,
                        CPFM,
                        TMIH,
                        TMIM,
                        TMFH,
                        TMFM,
                        TPIH,
                        TPIM,
                        TPFH,
                        TPFM,
                        emailCntIT,
                        emailCntEN,
                        emailCntES,
                        emailCntFR,
                        emailCntRO,
                        SkypeIT,
                        SkypeEN,
                        SkypeES,
                        SkypeFR,
                        SkypeRO});
            // Unboxes an int from the first element; a null or non-int element throws.
            return ((int)(results[0]));
        }
        
        /// <remarks/>
        public void UpdateDormeToAsync(string pw, string denominazione, string descrSede1, string indirizzo, string località, string descrSede2, string indirizzo2, string località2, string telefono, string fax, string web, string email, string skype, string partitaIVA, string codiceFiscale, string Banca, string ABI, string CAB, string conto, string IBAN, string respComm, string emailUtenti, string telAssistenza, string emailAssistenza, string emailRegistrazione, string emailContact, string emailNewsletter, string telEN, string telES, string telFR, string telRO, int CMIH, int CMIM, int CMFH, int CMFM, int CPIH, int CPIM, int CPFH, int CPFM, int TMIH, int TMIM, int TMFH, int TMFM, int TPIH, int TPIM, int TPFH, int TPFM, string emailCntIT, string emailCntEN, string emailCntES, string emailCntFR, string emailCntRO, string SkypeIT, string SkypeEN, string SkypeES, string SkypeFR, string SkypeRO) {
            // Forwards all fifty-seven values unchanged and adds a null state as the last
            // argument.
            this.UpdateDormeToAsync(pw, denominazione, descrSede1, indirizzo, località, descrSede2, indirizzo2, località2, telefono, fax, web, email, skype, partitaIVA, codiceFiscale, Banca, ABI, CAB, conto, IBAN, respComm, emailUtenti, telAssistenza, emailAssistenza, emailRegistrazione, emailContact, emailNewsletter, telEN, telES, telFR, telRO, CMIH, CMIM, CMFH, CMFM, CPIH, CPIM, CPFH, CPFM, TMIH, TMIM, TMFH, TMFM, TPIH, TPIM, TPFH, TPFM, emailCntIT, emailCntEN, emailCntES, emailCntFR, emailCntRO, SkypeIT, SkypeEN, SkypeES, SkypeFR, SkypeRO, null);
        }
        
        /// <remarks/>
        public void UpdateDormeToAsync(string pw, string denominazione, string descrSede1, string indirizzo, string località, string descrSede2, string indirizzo2, string località2, string telefono, string fax, string web, string email, string skype, string partitaIVA, string codiceFiscale, string Banca, string ABI, string CAB, string conto, string IBAN, string respComm, string emailUtenti, string telAssistenza, string emailAssistenza, string emailRegistrazione, string emailContact, string emailNewsletter, string telEN, string telES, string telFR, string telRO, int CMIH, int CMIM, int CMFH, int CMFM, int CPIH, int CPIM, int CPFH, int CPFM, int TMIH, int TMIM, int TMFH, int TMFM, int TPIH, int TPIM, int TPFH, int TPFM, string emailCntIT, string emailCntEN, string emailCntES, string emailCntFR, string emailCntRO, string SkypeIT, string SkypeEN, string SkypeES, string SkypeFR, string SkypeRO, object userState) {
            // The callback field is specific to UpdateDormeTo, so its completion never fires
            // UpdateSettingCompleted even though both return an int.
            if ((this.UpdateDormeToOperationCompleted == null)) {
                // Created once per proxy instance and reused for later UpdateDormeToAsync calls.
                this.UpdateDormeToOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateDormeToOperationCompleted);
            }
            // The same fifty-seven values in the same order as the blocking call, followed by the
            // callback and the caller's state.
            this.InvokeAsync("UpdateDormeTo", new object[] {
                        pw,
                        denominazione,
                        descrSede1,
                        indirizzo,
                        località,
                        descrSede2,
                        indirizzo2,
                        località2,
                        telefono,
                        fax,
                        web,
                        email,
                        skype,
                        partitaIVA,
                        codiceFiscale,
                        Banca,
                        ABI,
                        CAB,
                        conto,
                        IBAN,
                        respComm,
                        emailUtenti,
                        telAssistenza,
                        emailAssistenza,
                        emailRegistrazione,
                        emailContact,
                        emailNewsletter,
                        telEN,
                        telES,
                        telFR,
                        telRO,
                        CMIH,
                        CMIM,
                        CMFH,
                        CMFM,
                        CPIH,
                        CPIM,
                        CPFH,
                        CPFM,
                        TMIH,
                        TMIM,
                        TMFH,
                        TMFM,
                        TPIH,
                        TPIM,
                        TPFH,
                        TPFM,
                        emailCntIT,
                        emailCntEN,
                        emailCntES,
                        emailCntFR,
                        emailCntRO,
                        SkypeIT,
                        SkypeEN,
                        SkypeES,
                        SkypeFR,
                        SkypeRO}, this.UpdateDormeToOperationCompleted, userState);
        }
        
        /// <summary>
        /// Receives the finished UpdateDormeTo call through the captured synchronization context.
        /// </summary>
        private void OnUpdateDormeToOperationCompleted(object arg) {
            // With no handler the int result, or the error, is discarded.
            if ((this.UpdateDormeToCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState go to the typed args unchanged.
                this.UpdateDormeToCompleted(this, new UpdateDormeToCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/GetRegioni", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetRegioni(string pw, int zoneID) {
            // The int argument follows the string, the same shape as GetDatiConnessioni, and is
            // written as an XML int element.
            object[] results = this.Invoke("GetRegioni", new object[] {
                        pw,
                        zoneID});
            // A new DataTable built from the reply; a null element returns null.
            return ((System.Data.DataTable)(results[0]));
        }
        
        /// <remarks/>
        public void GetRegioniAsync(string pw, int zoneID) {
            // The short form with no caller state.
            this.GetRegioniAsync(pw, zoneID, null);
        }
        
        /// <remarks/>
        public void GetRegioniAsync(string pw, int zoneID, object userState) {
            // Each lookup operation has its own cached callback field.
            if ((this.GetRegioniOperationCompleted == null)) {
                this.GetRegioniOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetRegioniOperationCompleted);
            }
            // Starts the request; the table arrives through GetRegioniCompleted.
            this.InvokeAsync("GetRegioni", new object[] {
                        pw,
                        zoneID}, this.GetRegioniOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for the GetRegioni request.
        /// </summary>
        private void OnGetRegioniOperationCompleted(object arg) {
            // A dropped reply here discards the returned table.
            if ((this.GetRegioniCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Handlers should check Error before using the table.
                this.GetRegioniCompleted(this, new GetRegioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/GetProvince", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetProvince(string pw, int regioneID) {
            // The string, then the int id, in parameter order.
            object[] results = this.Invoke("GetProvince", new object[] {
                        pw,
                        regioneID});
            // A reference cast: a null element returns null and another type throws
            // InvalidCastException.
            return ((System.Data.DataTable)(results[0]));
        }
        
        /// <remarks/>
        public void GetProvinceAsync(string pw, int regioneID) {
            // Forwards with a null userState.
            this.GetProvinceAsync(pw, regioneID, null);
        }
        
        /// <remarks/>
        public void GetProvinceAsync(string pw, int regioneID, object userState) {
            // Built on the first asynchronous call and reused afterwards.
            if ((this.GetProvinceOperationCompleted == null)) {
                this.GetProvinceOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetProvinceOperationCompleted);
            }
            // Returns at once; the table comes back through GetProvinceCompleted.
            this.InvokeAsync("GetProvince", new object[] {
                        pw,
                        regioneID}, this.GetProvinceOperationCompleted, userState);
        }
        
        /// <summary>
        /// Receives the finished GetProvince call.
        /// </summary>
        private void OnGetProvinceOperationCompleted(object arg) {
            // No subscriber means the table and any error are discarded.
            if ((this.GetProvinceCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // UserState lets overlapping calls be matched to their replies.
                this.GetProvinceCompleted(this, new GetProvinceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/GetComuni", RequestNamespace="http://www.dormeto.example/", ResponseNamespace="http://www.dormeto.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetComuni(string pw, int provinciaID) {
            // The same string-then-int request shape as GetProvince, sent under its own operation
            // name.
            object[] results = this.Invoke("GetComuni", new object[] {
                        pw,
                        provinciaID});
            // Returns null for a null reply element; editing the table changes nothing on the
            // service.
            return ((System.Data.DataTable)(results[0]));
        }
        
        /// <remarks/>
        public void GetComuniAsync(string pw, int provinciaID) {
            // The short form with a null state.
            this.GetComuniAsync(pw, provinciaID, null);
        }
        
        /// <remarks/>
        public void GetComuniAsync(string pw, int provinciaID, object userState) {
            // Created once per instance and cached for later GetComuniAsync calls.
            if ((this.GetComuniOperationCompleted == null)) {
                this.GetComuniOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetComuniOperationCompleted);
            }
            // Both values in parameter order, followed by the cached callback and the caller's
            // state.
            this.InvokeAsync("GetComuni", new object[] {
                        pw,
                        provinciaID}, this.GetComuniOperationCompleted, userState);
        }
    }
}
