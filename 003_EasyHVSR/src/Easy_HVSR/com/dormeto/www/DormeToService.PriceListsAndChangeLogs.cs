/*
 * Wraps remote SOAP operations for Listino entries, articles, change logs and their details, keys,
 * and requests keyed by a customer ID, so callers can use ordinary methods instead of building
 * messages. Most operations have three shapes: a blocking method that hands its arguments to
 * Invoke and casts the first result, a short Async overload that forwards a null userState, and a
 * full Async overload that calls InvokeAsync with a cached SendOrPostCallback. That callback, the
 * matching On…OperationCompleted method, unpacks InvokeCompletedEventArgs and raises the
 * operation's Completed event only when a handler is attached. The operation name string links
 * each Async call to the SOAP attribute on the blocking method of the same name.
 */
namespace Easy_HVSR.com.dormeto.www {
    using System;
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.ComponentModel;
    
    
    public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        /// <remarks/>
        public void AddListinoModuliAsync(string pw, int moduloID, int articoloID, double prezzo, string descrIT, string descrEN, string descrES, string descrFR, string descrRO, object userState) {
            // The callback delegate is created on first use and then reused, so repeated calls
            // don't allocate a new SendOrPostCallback each time. Once set, the field never
            // changes, so every later AddListinoModuli call completes through the same method.
            if ((this.AddListinoModuliOperationCompleted == null)) {
                this.AddListinoModuliOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddListinoModuliOperationCompleted);
            }
            // InvokeAsync finds the SOAP action, namespaces and parameter layout by looking up a
            // method of this name on the proxy. Renaming either the string or that method breaks
            // the call at run time, not at compile time. The nine values are matched to parameters
            // by position, so their order must follow the signature exactly.
            this.InvokeAsync("AddListinoModuli", new object[] {
                        pw,
                        moduloID,
                        articoloID,
                        prezzo,
                        descrIT,
                        descrEN,
                        descrES,
                        descrFR,
                        descrRO}, this.AddListinoModuliOperationCompleted, userState);
        }
        
        /// <summary>
        /// InvokeAsync posts this callback through the AsyncOperation it created at call time.
        /// Where a SynchronizationContext was present, such as a UI thread, the handler therefore
        /// runs on that context and not on a network thread.
        /// </summary>
        private void OnAddListinoModuliOperationCompleted(object arg) {
            // If nothing has subscribed to AddListinoModuliCompleted, the outcome is dropped here,
            // including any Error from the remote call. Callers who need to know about failures
            // must attach the handler before starting the call.
            if ((this.AddListinoModuliCompleted != null)) {
                // The base class always hands an InvokeCompletedEventArgs to this callback, so the
                // cast holds for every completion, whether it succeeded, failed or was cancelled.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // AddListinoModuli returns nothing, so only Error, Cancelled and UserState are
                // forwarded, in the plain AsyncCompletedEventArgs. The Results array is not passed
                // on.
                this.AddListinoModuliCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateListinoModuli", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void UpdateListinoModuli(string pw, int moduloID, double prezzo, string descrIT, string descrEN, string descrES, string descrFR, string descrRO) {
            // Invoke blocks the calling thread until the response arrives or the Timeout set on
            // the proxy expires. A SOAP fault comes back as a SoapException. The returned array is
            // discarded because this operation is void. The five description strings have the same
            // type, so swapping two of them here still compiles but sends each text under the
            // wrong parameter.
            this.Invoke("UpdateListinoModuli", new object[] {
                        pw,
                        moduloID,
                        prezzo,
                        descrIT,
                        descrEN,
                        descrES,
                        descrFR,
                        descrRO});
        }
        
        /// <remarks/>
        public void UpdateListinoModuliAsync(string pw, int moduloID, double prezzo, string descrIT, string descrEN, string descrES, string descrFR, string descrRO) {
            // Forwards a null userState. The caller can then only tell completions apart by which
            // event fires, not by a token of its own.
            this.UpdateListinoModuliAsync(pw, moduloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO, null);
        }
        
        /// <remarks/>
        public void UpdateListinoModuliAsync(string pw, int moduloID, double prezzo, string descrIT, string descrEN, string descrES, string descrFR, string descrRO, object userState) {
            // Same lazy, one-time creation of the callback as in the other Async overloads. The
            // field is set here and nowhere else in these methods.
            if ((this.UpdateListinoModuliOperationCompleted == null)) {
                this.UpdateListinoModuliOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateListinoModuliOperationCompleted);
            }
            // The argument list here must stay in step with the blocking UpdateListinoModuli. Both
            // are serialized against that method's signature, which has eight parameters, pw
            // first.
            this.InvokeAsync("UpdateListinoModuli", new object[] {
                        pw,
                        moduloID,
                        prezzo,
                        descrIT,
                        descrEN,
                        descrES,
                        descrFR,
                        descrRO}, this.UpdateListinoModuliOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs on the context captured by InvokeAsync. It forwards no result because
        /// UpdateListinoModuli is void.
        /// </summary>
        private void OnUpdateListinoModuliOperationCompleted(object arg) {
            if ((this.UpdateListinoModuliCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateListinoModuliCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CodiceModuloDisponibile", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int CodiceModuloDisponibile(string pw) {
            // The single pw argument is sent as the only element of the wrapped request. The
            // response array holds the return value at index 0.
            object[] results = this.Invoke("CodiceModuloDisponibile", new object[] {
                        pw});
            // The response element is deserialized using this method's declared int return type,
            // so the object at index 0 is a boxed int and the unboxing cast matches. Changing the
            // return type here also changes how the response is read.
            return ((int)(results[0]));
        }
        
        /// <remarks/>
        public void CodiceModuloDisponibileAsync(string pw) {
            // Convenience overload. It passes null as userState and otherwise behaves like the
            // overload below.
            this.CodiceModuloDisponibileAsync(pw, null);
        }
        
        /// <remarks/>
        public void CodiceModuloDisponibileAsync(string pw, object userState) {
            // The callback is built once per proxy instance. Separate proxy instances each cache
            // their own.
            if ((this.CodiceModuloDisponibileOperationCompleted == null)) {
                this.CodiceModuloDisponibileOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCodiceModuloDisponibileOperationCompleted);
            }
            // userState travels unchanged to the completion event as UserState. It is also the
            // token that CancelAsync on the proxy takes, so a caller who may cancel should pass a
            // distinct object.
            this.InvokeAsync("CodiceModuloDisponibile", new object[] {
                        pw}, this.CodiceModuloDisponibileOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion path for CodiceModuloDisponibile. It does nothing when no handler is
        /// attached.
        /// </summary>
        private void OnCodiceModuloDisponibileOperationCompleted(object arg) {
            if ((this.CodiceModuloDisponibileCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Unlike the void operations, this one passes invokeArgs.Results on to its own
                // event args type, so the handler can get the int returned by the service.
                this.CodiceModuloDisponibileCompleted(this, new CodiceModuloDisponibileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateScontoSingoliListino", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void UpdateScontoSingoliListino(string pw, System.DateTime scadenzaSconto) {
            // scadenzaSconto is written as an xsd:dateTime. Its DateTime.Kind decides whether a
            // local offset, a Z suffix or no zone at all is written, which affects how the service
            // reads the instant.
            this.Invoke("UpdateScontoSingoliListino", new object[] {
                        pw,
                        scadenzaSconto});
        }
        
        /// <remarks/>
        public void UpdateScontoSingoliListinoAsync(string pw, System.DateTime scadenzaSconto) {
            // Starts the call without a user token, which is null.
            this.UpdateScontoSingoliListinoAsync(pw, scadenzaSconto, null);
        }
        
        /// <remarks/>
        public void UpdateScontoSingoliListinoAsync(string pw, System.DateTime scadenzaSconto, object userState) {
            // The callback is created lazily, as in the other operations. It points at
            // OnUpdateScontoSingoliListinoOperationCompleted.
            if ((this.UpdateScontoSingoliListinoOperationCompleted == null)) {
                this.UpdateScontoSingoliListinoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateScontoSingoliListinoOperationCompleted);
            }
            // Both values are positional: pw first, then the DateTime. The operation returns
            // nothing, so only success, failure or cancellation reaches the handler.
            this.InvokeAsync("UpdateScontoSingoliListino", new object[] {
                        pw,
                        scadenzaSconto}, this.UpdateScontoSingoliListinoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises UpdateScontoSingoliListinoCompleted with Error, Cancelled and UserState only. An
        /// exception from the call shows up in Error, not as a throw.
        /// </summary>
        private void OnUpdateScontoSingoliListinoOperationCompleted(object arg) {
            if ((this.UpdateScontoSingoliListinoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateScontoSingoliListinoCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateListinoPacchetti", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void UpdateListinoPacchetti(string pw, int ArticoloID, bool attivo, System.DateTime scadenzaSconto, double scontoAcqMultipli, bool ordinabile, bool visibileSito, bool internazionale) {
            // Eight positional values. The four bools are written as xsd:boolean and
            // scontoAcqMultipli as an xsd:double in culture-invariant form, so the local decimal
            // separator has no effect. ArticoloID keeps its capital A here because the parameter
            // name is used as the element name in the wrapped request.
            this.Invoke("UpdateListinoPacchetti", new object[] {
                        pw,
                        ArticoloID,
                        attivo,
                        scadenzaSconto,
                        scontoAcqMultipli,
                        ordinabile,
                        visibileSito,
                        internazionale});
        }
        
        /// <remarks/>
        public void UpdateListinoPacchettiAsync(string pw, int ArticoloID, bool attivo, System.DateTime scadenzaSconto, double scontoAcqMultipli, bool ordinabile, bool visibileSito, bool internazionale) {
            // Passes a null userState. All eight operation arguments are forwarded in signature
            // order.
            this.UpdateListinoPacchettiAsync(pw, ArticoloID, attivo, scadenzaSconto, scontoAcqMultipli, ordinabile, visibileSito, internazionale, null);
        }
        
        /// <remarks/>
        public void UpdateListinoPacchettiAsync(string pw, int ArticoloID, bool attivo, System.DateTime scadenzaSconto, double scontoAcqMultipli, bool ordinabile, bool visibileSito, bool internazionale, object userState) {
            // The cached callback is set on the first asynchronous UpdateListinoPacchetti call
            // only.
            if ((this.UpdateListinoPacchettiOperationCompleted == null)) {
                this.UpdateListinoPacchettiOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateListinoPacchettiOperationCompleted);
            }
            // The order here mirrors the blocking method. Changing one list without the other
            // makes the two paths send different messages for the same operation name.
            this.InvokeAsync("UpdateListinoPacchetti", new object[] {
                        pw,
                        ArticoloID,
                        attivo,
                        scadenzaSconto,
                        scontoAcqMultipli,
                        ordinabile,
                        visibileSito,
                        internazionale}, this.UpdateListinoPacchettiOperationCompleted, userState);
        }
        
        /// <summary>
        /// Void operation: the handler gets no result, only the completion status and UserState.
        /// </summary>
        private void OnUpdateListinoPacchettiOperationCompleted(object arg) {
            if ((this.UpdateListinoPacchettiCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateListinoPacchettiCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateScontoPacchettiListino", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void UpdateScontoPacchettiListino(string pw, System.DateTime scadenzaSconto) {
            // Takes the same inputs as UpdateScontoSingoliListino but uses a different SOAP
            // action. The name string alone decides which remote operation runs.
            this.Invoke("UpdateScontoPacchettiListino", new object[] {
                        pw,
                        scadenzaSconto});
        }
        
        /// <remarks/>
        public void UpdateScontoPacchettiListinoAsync(string pw, System.DateTime scadenzaSconto) {
            // Null userState overload.
            this.UpdateScontoPacchettiListinoAsync(pw, scadenzaSconto, null);
        }
        
        /// <remarks/>
        public void UpdateScontoPacchettiListinoAsync(string pw, System.DateTime scadenzaSconto, object userState) {
            // Creates the callback once and reuses it for later calls.
            if ((this.UpdateScontoPacchettiListinoOperationCompleted == null)) {
                this.UpdateScontoPacchettiListinoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateScontoPacchettiListinoOperationCompleted);
            }
            // pw and scadenzaSconto are sent in that order. The DateTime Kind rules described
            // above apply here too.
            this.InvokeAsync("UpdateScontoPacchettiListino", new object[] {
                        pw,
                        scadenzaSconto}, this.UpdateScontoPacchettiListinoOperationCompleted, userState);
        }
        
        /// <summary>
        /// If no handler is attached, the outcome of UpdateScontoPacchettiListino, including
        /// errors, is dropped.
        /// </summary>
        private void OnUpdateScontoPacchettiListinoOperationCompleted(object arg) {
            if ((this.UpdateScontoPacchettiListinoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateScontoPacchettiListinoCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteArticolo", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeleteArticolo(string pw, int articoloID) {
            // articoloID is the only operation argument after pw. The int it returns is passed
            // back as it is, and this method does not interpret it.
            object[] results = this.Invoke("DeleteArticolo", new object[] {
                        pw,
                        articoloID});
            // Unboxes the int at index 0. Because the cast is typed as int, a response element
            // holding another type would fail during deserialization or here.
            return ((int)(results[0]));
        }
        
        /// <remarks/>
        public void DeleteArticoloAsync(string pw, int articoloID) {
            // Forwards with a null userState.
            this.DeleteArticoloAsync(pw, articoloID, null);
        }
        
        /// <remarks/>
        public void DeleteArticoloAsync(string pw, int articoloID, object userState) {
            // Lazy, one-time creation of the DeleteArticolo callback.
            if ((this.DeleteArticoloOperationCompleted == null)) {
                this.DeleteArticoloOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteArticoloOperationCompleted);
            }
            // Starts the request and returns at once. The int result is only available later,
            // through DeleteArticoloCompleted.
            this.InvokeAsync("DeleteArticolo", new object[] {
                        pw,
                        articoloID}, this.DeleteArticoloOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion path for DeleteArticolo. It runs on the captured context.
        /// </summary>
        private void OnDeleteArticoloOperationCompleted(object arg) {
            if ((this.DeleteArticoloCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Passes the Results array on to the event args type so the handler can read the
                // returned int. When Error is set, that result should not be used.
                this.DeleteArticoloCompleted(this, new DeleteArticoloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreaPacchettoSoftware", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void CreaPacchettoSoftware(string pw, string codiciSw, System.DateTime scadenzaSconto, double scontoAcqMultipli) {
            // codiciSw travels as one string, not as an array. Any splitting or format is up to
            // the service. scontoAcqMultipli goes out as an invariant-culture double.
            this.Invoke("CreaPacchettoSoftware", new object[] {
                        pw,
                        codiciSw,
                        scadenzaSconto,
                        scontoAcqMultipli});
        }
        
        /// <remarks/>
        public void CreaPacchettoSoftwareAsync(string pw, string codiciSw, System.DateTime scadenzaSconto, double scontoAcqMultipli) {
            // Null userState overload with the same four operation arguments.
            this.CreaPacchettoSoftwareAsync(pw, codiciSw, scadenzaSconto, scontoAcqMultipli, null);
        }
        
        /// <remarks/>
        public void CreaPacchettoSoftwareAsync(string pw, string codiciSw, System.DateTime scadenzaSconto, double scontoAcqMultipli, object userState) {
            // The callback field is filled on first use.
            if ((this.CreaPacchettoSoftwareOperationCompleted == null)) {
                this.CreaPacchettoSoftwareOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCreaPacchettoSoftwareOperationCompleted);
            }
            // Four values in signature order: pw, codiciSw, scadenzaSconto, scontoAcqMultipli.
            this.InvokeAsync("CreaPacchettoSoftware", new object[] {
                        pw,
                        codiciSw,
                        scadenzaSconto,
                        scontoAcqMultipli}, this.CreaPacchettoSoftwareOperationCompleted, userState);
        }
        
        /// <summary>
        /// Void operation: only the status and UserState are forwarded.
        /// </summary>
        private void OnCreaPacchettoSoftwareOperationCompleted(object arg) {
            if ((this.CreaPacchettoSoftwareCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CreaPacchettoSoftwareCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddChangeLog", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddChangeLog(string pw, int prodotto, string versioneSw, System.DateTime data) {
            // prodotto is an int and versioneSw a string. data is a DateTime, so the Kind rules
            // for xsd:dateTime apply to it.
            object[] results = this.Invoke("AddChangeLog", new object[] {
                        pw,
                        prodotto,
                        versioneSw,
                        data});
            // Returns the int from index 0 of the response array, unboxed.
            return ((int)(results[0]));
        }
        
        /// <remarks/>
        public void AddChangeLogAsync(string pw, int prodotto, string versioneSw, System.DateTime data) {
            // Forwards with a null userState.
            this.AddChangeLogAsync(pw, prodotto, versioneSw, data, null);
        }
        
        /// <remarks/>
        public void AddChangeLogAsync(string pw, int prodotto, string versioneSw, System.DateTime data, object userState) {
            // The callback is cached after the first asynchronous AddChangeLog.
            if ((this.AddChangeLogOperationCompleted == null)) {
                this.AddChangeLogOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddChangeLogOperationCompleted);
            }
            // Positional arguments must stay in the order pw, prodotto, versioneSw, data. prodotto
            // and versioneSw differ in type, so swapping them would fail at serialization time
            // rather than silently.
            this.InvokeAsync("AddChangeLog", new object[] {
                        pw,
                        prodotto,
                        versioneSw,
                        data}, this.AddChangeLogOperationCompleted, userState);
        }
        
        /// <summary>
        /// Fires AddChangeLogCompleted only when subscribed.
        /// </summary>
        private void OnAddChangeLogOperationCompleted(object arg) {
            if ((this.AddChangeLogCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The event args receive the Results array, which carries the int returned by
                // AddChangeLog.
                this.AddChangeLogCompleted(this, new AddChangeLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateChangeLog", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void UpdateChangeLog(string pw, int changeLogID, string versioneSw, System.DateTime data) {
            // Same shape as AddChangeLog, except the first int is changeLogID and nothing is
            // returned. The call blocks until the service answers.
            this.Invoke("UpdateChangeLog", new object[] {
                        pw,
                        changeLogID,
                        versioneSw,
                        data});
        }
        
        /// <remarks/>
        public void UpdateChangeLogAsync(string pw, int changeLogID, string versioneSw, System.DateTime data) {
            // Null userState overload.
            this.UpdateChangeLogAsync(pw, changeLogID, versioneSw, data, null);
        }
        
        /// <remarks/>
        public void UpdateChangeLogAsync(string pw, int changeLogID, string versioneSw, System.DateTime data, object userState) {
            // One-time creation of the UpdateChangeLog callback.
            if ((this.UpdateChangeLogOperationCompleted == null)) {
                this.UpdateChangeLogOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateChangeLogOperationCompleted);
            }
            // Sends pw, changeLogID, versioneSw and data in that order.
            this.InvokeAsync("UpdateChangeLog", new object[] {
                        pw,
                        changeLogID,
                        versioneSw,
                        data}, this.UpdateChangeLogOperationCompleted, userState);
        }
        
        /// <summary>
        /// Void completion: Error, Cancelled and UserState only.
        /// </summary>
        private void OnUpdateChangeLogOperationCompleted(object arg) {
            if ((this.UpdateChangeLogCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateChangeLogCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteChangeLog", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeleteChangeLog(string pw, int changeLogID) {
            // Blocking delete by changeLogID. Like the other result-bearing calls, it returns
            // whatever int the service sends back.
            object[] results = this.Invoke("DeleteChangeLog", new object[] {
                        pw,
                        changeLogID});
            // Unboxing cast of the single return value at index 0.
            return ((int)(results[0]));
        }
        
        /// <remarks/>
        public void DeleteChangeLogAsync(string pw, int changeLogID) {
            // Forwards with a null userState.
            this.DeleteChangeLogAsync(pw, changeLogID, null);
        }
        
        /// <remarks/>
        public void DeleteChangeLogAsync(string pw, int changeLogID, object userState) {
            // Creates the callback on first use.
            if ((this.DeleteChangeLogOperationCompleted == null)) {
                this.DeleteChangeLogOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteChangeLogOperationCompleted);
            }
            // Starts the delete. The returned int reaches the caller only through
            // DeleteChangeLogCompleted.
            this.InvokeAsync("DeleteChangeLog", new object[] {
                        pw,
                        changeLogID}, this.DeleteChangeLogOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion path for DeleteChangeLog.
        /// </summary>
        private void OnDeleteChangeLogOperationCompleted(object arg) {
            if ((this.DeleteChangeLogCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DeleteChangeLogCompleted(this, new DeleteChangeLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddChangeLogDetail", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddChangeLogDetail(string pw, int changeLogID, string descrIT, string descrEN, string descrES, string descrFR, string descrRO) {
            // Seven positional values. descrIT through descrRO are all strings, so the compiler
            // cannot catch a swapped language, and the order must match the signature exactly.
            object[] results = this.Invoke("AddChangeLogDetail", new object[] {
                        pw,
                        changeLogID,
                        descrIT,
                        descrEN,
                        descrES,
                        descrFR,
                        descrRO});
            // Returns the int at index 0 of the response array.
            return ((int)(results[0]));
        }
        
        /// <remarks/>
        public void AddChangeLogDetailAsync(string pw, int changeLogID, string descrIT, string descrEN, string descrES, string descrFR, string descrRO) {
            // Null userState overload. It passes all six operation arguments through unchanged.
            this.AddChangeLogDetailAsync(pw, changeLogID, descrIT, descrEN, descrES, descrFR, descrRO, null);
        }
        
        /// <remarks/>
        public void AddChangeLogDetailAsync(string pw, int changeLogID, string descrIT, string descrEN, string descrES, string descrFR, string descrRO, object userState) {
            // The callback is cached after the first call.
            if ((this.AddChangeLogDetailOperationCompleted == null)) {
                this.AddChangeLogDetailOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddChangeLogDetailOperationCompleted);
            }
            // The language order here must match both the blocking AddChangeLogDetail and its
            // signature.
            this.InvokeAsync("AddChangeLogDetail", new object[] {
                        pw,
                        changeLogID,
                        descrIT,
                        descrEN,
                        descrES,
                        descrFR,
                        descrRO}, this.AddChangeLogDetailOperationCompleted, userState);
        }
        
        /// <summary>
        /// Drops the outcome if AddChangeLogDetailCompleted has no handler.
        /// </summary>
        private void OnAddChangeLogDetailOperationCompleted(object arg) {
            if ((this.AddChangeLogDetailCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The Results array goes to the typed event args so the handler can read the
                // returned int.
                this.AddChangeLogDetailCompleted(this, new AddChangeLogDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateChangeLogDetail", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void UpdateChangeLogDetail(string pw, int changeLogDetailID, string descrIT, string descrEN, string descrES, string descrFR, string descrRO) {
            // Like AddChangeLogDetail, but keyed by changeLogDetailID and void. The same rule
            // applies to the order of the five description strings.
            this.Invoke("UpdateChangeLogDetail", new object[] {
                        pw,
                        changeLogDetailID,
                        descrIT,
                        descrEN,
                        descrES,
                        descrFR,
                        descrRO});
        }
        
        /// <remarks/>
        public void UpdateChangeLogDetailAsync(string pw, int changeLogDetailID, string descrIT, string descrEN, string descrES, string descrFR, string descrRO) {
            // Forwards with a null userState.
            this.UpdateChangeLogDetailAsync(pw, changeLogDetailID, descrIT, descrEN, descrES, descrFR, descrRO, null);
        }
        
        /// <remarks/>
        public void UpdateChangeLogDetailAsync(string pw, int changeLogDetailID, string descrIT, string descrEN, string descrES, string descrFR, string descrRO, object userState) {
            // One-time creation of the UpdateChangeLogDetail callback.
            if ((this.UpdateChangeLogDetailOperationCompleted == null)) {
                this.UpdateChangeLogDetailOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateChangeLogDetailOperationCompleted);
            }
            // Seven values in signature order. Any mismatch with the blocking method's parameters
            // changes what the service receives.
            this.InvokeAsync("UpdateChangeLogDetail", new object[] {
                        pw,
                        changeLogDetailID,
                        descrIT,
                        descrEN,
                        descrES,
                        descrFR,
                        descrRO}, this.UpdateChangeLogDetailOperationCompleted, userState);
        }
        
        /// <summary>
        /// Void completion path. It carries no result.
        /// </summary>
        private void OnUpdateChangeLogDetailOperationCompleted(object arg) {
            if ((this.UpdateChangeLogDetailCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateChangeLogDetailCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteChangeLogDetail", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeleteChangeLogDetail(string pw, int changeLogDetailID) {
            // Blocking delete of one detail by changeLogDetailID. It returns the service's int
            // without interpreting it.
            object[] results = this.Invoke("DeleteChangeLogDetail", new object[] {
                        pw,
                        changeLogDetailID});
            // Unboxes the int result.
            return ((int)(results[0]));
        }
        
        /// <remarks/>
        public void DeleteChangeLogDetailAsync(string pw, int changeLogDetailID) {
            // Null userState overload.
            this.DeleteChangeLogDetailAsync(pw, changeLogDetailID, null);
        }
        
        /// <remarks/>
        public void DeleteChangeLogDetailAsync(string pw, int changeLogDetailID, object userState) {
            // The callback is created lazily, once.
            if ((this.DeleteChangeLogDetailOperationCompleted == null)) {
                this.DeleteChangeLogDetailOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteChangeLogDetailOperationCompleted);
            }
            // Starts the request. The result arrives through DeleteChangeLogDetailCompleted.
            this.InvokeAsync("DeleteChangeLogDetail", new object[] {
                        pw,
                        changeLogDetailID}, this.DeleteChangeLogDetailOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion path for DeleteChangeLogDetail.
        /// </summary>
        private void OnDeleteChangeLogDetailOperationCompleted(object arg) {
            if ((this.DeleteChangeLogDetailCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Passes Results on so the handler can reach the returned int.
                this.DeleteChangeLogDetailCompleted(this, new DeleteChangeLogDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetKey", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void SetKey(string pw, int liv) {
            // Sends pw and the int liv. Nothing comes back beyond success, or a SoapException on a
            // fault.
            this.Invoke("SetKey", new object[] {
                        pw,
                        liv});
        }
        
        /// <remarks/>
        public void SetKeyAsync(string pw, int liv) {
            // Forwards with a null userState.
            this.SetKeyAsync(pw, liv, null);
        }
        
        /// <remarks/>
        public void SetKeyAsync(string pw, int liv, object userState) {
            // The SetKey callback is created on first use.
            if ((this.SetKeyOperationCompleted == null)) {
                this.SetKeyOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSetKeyOperationCompleted);
            }
            // Two positional values: pw, then liv.
            this.InvokeAsync("SetKey", new object[] {
                        pw,
                        liv}, this.SetKeyOperationCompleted, userState);
        }
        
        /// <summary>
        /// Void completion: status and UserState only.
        /// </summary>
        private void OnSetKeyOperationCompleted(object arg) {
            if ((this.SetKeyCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SetKeyCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetKey", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public KeyPair GetKey(string pw, int liv, int tipo) {
            // Three positional ints and strings: pw, liv, tipo. The KeyPair in the response is
            // built by XmlSerializer from the response element, using KeyPair's serializable
            // members.
            object[] results = this.Invoke("GetKey", new object[] {
                        pw,
                        liv,
                        tipo});
            // A reference cast, not unboxing. If the response element deserializes to null, the
            // cast yields null instead of throwing, so callers should allow for a null KeyPair.
            return ((KeyPair)(results[0]));
        }
        
        /// <remarks/>
        public void GetKeyAsync(string pw, int liv, int tipo) {
            // Null userState overload.
            this.GetKeyAsync(pw, liv, tipo, null);
        }
        
        /// <remarks/>
        public void GetKeyAsync(string pw, int liv, int tipo, object userState) {
            // Caches the GetKey callback after the first use.
            if ((this.GetKeyOperationCompleted == null)) {
                this.GetKeyOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetKeyOperationCompleted);
            }
            // pw, liv and tipo are sent in signature order.
            this.InvokeAsync("GetKey", new object[] {
                        pw,
                        liv,
                        tipo}, this.GetKeyOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises GetKeyCompleted only when subscribed.
        /// </summary>
        private void OnGetKeyOperationCompleted(object arg) {
            if ((this.GetKeyCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The event args get the Results array holding the KeyPair.
                this.GetKeyCompleted(this, new GetKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetKey3", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public KeyPair GetKey3(string pw) {
            // Takes only pw and uses a separate SOAP action from GetKey, though it returns the
            // same KeyPair type.
            object[] results = this.Invoke("GetKey3", new object[] {
                        pw});
            // Reference cast of the KeyPair at index 0. A null result passes through as null.
            return ((KeyPair)(results[0]));
        }

        /// <remarks/>
        public void GetKey3Async(string pw) {
            // Forwards with a null userState.
            this.GetKey3Async(pw, null);
        }
        
        /// <remarks/>
        public void GetKey3Async(string pw, object userState) {
            // One-time creation of the GetKey3 callback.
            if ((this.GetKey3OperationCompleted == null)) {
                this.GetKey3OperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetKey3OperationCompleted);
            }
            // Sends only pw.
            this.InvokeAsync("GetKey3", new object[] {
                        pw}, this.GetKey3OperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion path for GetKey3.
        /// </summary>
        private void OnGetKey3OperationCompleted(object arg) {
            if ((this.GetKey3Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results is forwarded so the handler can read the KeyPair.
                this.GetKey3Completed(this, new GetKey3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SendPassport", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SendPassport(string pw, int idCliente) {
            // Sends pw and idCliente and blocks until the service returns a string.
            object[] results = this.Invoke("SendPassport", new object[] {
                        pw,
                        idCliente});
            // Casting to string accepts null, so a nil or missing return element reaches the
            // caller as null, not as an exception.
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void SendPassportAsync(string pw, int idCliente) {
            // Null userState overload.
            this.SendPassportAsync(pw, idCliente, null);
        }
        
        /// <remarks/>
        public void SendPassportAsync(string pw, int idCliente, object userState) {
            // The SendPassport callback is created lazily.
            if ((this.SendPassportOperationCompleted == null)) {
                this.SendPassportOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSendPassportOperationCompleted);
            }
            // Two positional values: pw, then idCliente.
            this.InvokeAsync("SendPassport", new object[] {
                        pw,
                        idCliente}, this.SendPassportOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises SendPassportCompleted only if a handler is attached.
        /// </summary>
        private void OnSendPassportOperationCompleted(object arg) {
            if ((this.SendPassportCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The Results array carrying the returned string goes to the typed event args.
                this.SendPassportCompleted(this, new SendPassportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreaActivationSetup", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string CreaActivationSetup(string pw, int idCliente) {
            // Same signature as SendPassport but a different SOAP action. Only the operation name
            // decides which remote call is made.
            object[] results = this.Invoke("CreaActivationSetup", new object[] {
                        pw,
                        idCliente});
            // Reference cast to string. A null result stays null.
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void CreaActivationSetupAsync(string pw, int idCliente) {
            // Forwards with a null userState.
            this.CreaActivationSetupAsync(pw, idCliente, null);
        }
        
        /// <remarks/>
        public void CreaActivationSetupAsync(string pw, int idCliente, object userState) {
            // The callback is created once per proxy instance.
            if ((this.CreaActivationSetupOperationCompleted == null)) {
                this.CreaActivationSetupOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCreaActivationSetupOperationCompleted);
            }
            // Sends pw and idCliente in that order.
            this.InvokeAsync("CreaActivationSetup", new object[] {
                        pw,
                        idCliente}, this.CreaActivationSetupOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion path for CreaActivationSetup. It does nothing without a subscriber.
        /// </summary>
        private void OnCreaActivationSetupOperationCompleted(object arg) {
            if ((this.CreaActivationSetupCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Passes Results on so the handler can get the returned string, or inspect Error
                // first.
                this.CreaActivationSetupCompleted(this, new CreaActivationSetupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
    }
}
