/*
 * Exposes the operations of a remote SOAP service as ordinary methods on a client proxy, so
 * callers pass .NET values instead of building XML messages. For each operation, a blocking method
 * passes its arguments in a fixed order to the base class's Invoke and casts the first element of
 * the reply to the declared return type. Where they exist, two Async overloads start the same call
 * without blocking. They create one callback delegate per operation the first time it is needed
 * and cache it. A private handler then turns the base class's completion data into that
 * operation's event. The only state the calls share is those cached delegates and the events that
 * callers subscribe to.
 */
namespace Easy_HVSR.com.dormeto.www {
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System;
    using System.Xml.Serialization;
    using System.Data;
    
    
    public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        /// <summary>
        /// Runs when an UnRegister call started through InvokeAsync finishes. The base class posts
        /// it through the synchronization context captured when the call began, so a call started
        /// on a UI thread raises its event back on that thread.
        /// </summary>
        private void OnUnRegisterOperationCompleted(object arg) {
            // With no subscriber the completion is dropped silently, including any error, so an
            // async call nobody listens to never surfaces a failure.
            if ((this.UnRegisterCompleted != null)) {
                // The base class hands over an InvokeCompletedEventArgs. On success its Results
                // array holds the decoded reply; on failure its Error holds the exception.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The raw results, error, cancel flag and caller token are repackaged into this
                // operation's own args type, so that handlers can read a typed result.
                this.UnRegisterCompleted(this, new UnRegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The attribute binds the method to its SOAP action and namespaces. With literal use and
        /// wrapped style, the request body is one element named after the operation, with one child
        /// per parameter named after it. Renaming or reordering parameters therefore changes the
        /// message the server receives.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreateRegistrationCode", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string CreateRegistrationCode(string pw, int ClientID, string productID, string REGControl, int VersioneDllChiamante) {
            // Invoke finds the operation's serialization rules by the name string given here and
            // writes the array elements in the parameter order. It then sends the request and
            // blocks until the reply arrives. A SOAP fault comes back as a thrown SoapException,
            // not as a return value.
            object[] results = this.Invoke("CreateRegistrationCode", new object[] {
                        pw,
                        ClientID,
                        productID,
                        REGControl,
                        VersioneDllChiamante});
            // Element zero of the result array is the operation's return value. Casting a missing
            // value to string yields null rather than throwing, so callers must be ready for a
            // null code.
            return ((string)(results[0]));
        }
        
        /// <summary>
        /// Convenience overload that passes null as the caller token. Such a call has no token to
        /// name in CancelAsync, and its completed event reports a null UserState.
        /// </summary>
        public void CreateRegistrationCodeAsync(string pw, int ClientID, string productID, string REGControl, int VersioneDllChiamante) {
            this.CreateRegistrationCodeAsync(pw, ClientID, productID, REGControl, VersioneDllChiamante, null);
        }
        
        /// <summary>
        /// Starts CreateRegistrationCode without blocking the caller. The result is delivered only
        /// through the CreateRegistrationCodeCompleted event.
        /// </summary>
        public void CreateRegistrationCodeAsync(string pw, int ClientID, string productID, string REGControl, int VersioneDllChiamante, object userState) {
            // The completion delegate is built on first use and kept in a field, so later async
            // calls on the same proxy instance reuse one delegate instead of allocating a new one
            // each time.
            if ((this.CreateRegistrationCodeOperationCompleted == null)) {
                this.CreateRegistrationCodeOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCreateRegistrationCodeOperationCompleted);
            }
            // InvokeAsync returns at once. When the reply or an error arrives, the cached delegate
            // runs with the base class's completion data and the userState given here, which lets
            // a handler tell overlapping calls apart.
            this.InvokeAsync("CreateRegistrationCode", new object[] {
                        pw,
                        ClientID,
                        productID,
                        REGControl,
                        VersioneDllChiamante}, this.CreateRegistrationCodeOperationCompleted, userState);
        }
        
        /// <summary>
        /// Same delivery path as the UnRegister handler. Here the typed args carry the string code
        /// produced by the blocking method's cast.
        /// </summary>
        private void OnCreateRegistrationCodeOperationCompleted(object arg) {
            if ((this.CreateRegistrationCodeCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results is passed through whole rather than as element zero alone, so the args
                // type decides how to read and cast the value.
                this.CreateRegistrationCodeCompleted(this, new CreateRegistrationCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Same binding scheme as CreateRegistrationCode. The extra daAttivare array is serialized
        /// as a child element holding one entry per flag, in array order.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreateMultipleRegistrationCode", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string[] CreateMultipleRegistrationCode(string pw, int ClientID, string productID, string REGControl, bool[] daAttivare, int VersioneDllChiamante) {
            // The daAttivare array sits fifth in the argument list, matching its position in the
            // signature. Moving it here without moving it in the signature would send values under
            // the wrong element names.
            object[] results = this.Invoke("CreateMultipleRegistrationCode", new object[] {
                        pw,
                        ClientID,
                        productID,
                        REGControl,
                        daAttivare,
                        VersioneDllChiamante});
            // The reply is cast to a string array. A missing array gives null, and nothing here
            // checks that its length matches the length of daAttivare.
            return ((string[])(results[0]));
        }
        
        public void CreateMultipleRegistrationCodeAsync(string pw, int ClientID, string productID, string REGControl, bool[] daAttivare, int VersioneDllChiamante) {
            this.CreateMultipleRegistrationCodeAsync(pw, ClientID, productID, REGControl, daAttivare, VersioneDllChiamante, null);
        }
        
        /// <summary>
        /// Same lazy creation of the callback as the other async starters. The delegate is kept in
        /// the field reserved for this operation, so completions of different operations never
        /// share a handler.
        /// </summary>
        public void CreateMultipleRegistrationCodeAsync(string pw, int ClientID, string productID, string REGControl, bool[] daAttivare, int VersioneDllChiamante, object userState) {
            if ((this.CreateMultipleRegistrationCodeOperationCompleted == null)) {
                this.CreateMultipleRegistrationCodeOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCreateMultipleRegistrationCodeOperationCompleted);
            }
            this.InvokeAsync("CreateMultipleRegistrationCode", new object[] {
                        pw,
                        ClientID,
                        productID,
                        REGControl,
                        daAttivare,
                        VersioneDllChiamante}, this.CreateMultipleRegistrationCodeOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs for CreateMultipleRegistrationCode completions only. Handlers read the string array
        /// through the typed args, after first checking Error.
        /// </summary>
        private void OnCreateMultipleRegistrationCodeOperationCompleted(object arg) {
            if ((this.CreateMultipleRegistrationCodeCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CreateMultipleRegistrationCodeCompleted(this, new CreateMultipleRegistrationCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The reply element is deserialized by XmlSerializer into an IntestSructure. Its members
        /// must match the server's element names for values to arrive; unmatched elements are
        /// skipped.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetIntestazioneLicenza", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public IntestSructure GetIntestazioneLicenza(string pw, int clienteID) {
            object[] results = this.Invoke("GetIntestazioneLicenza", new object[] {
                        pw,
                        clienteID});
            // A missing reply body casts to null, so callers should test the returned
            // IntestSructure before reading its members.
            return ((IntestSructure)(results[0]));
        }
        
        public void GetIntestazioneLicenzaAsync(string pw, int clienteID) {
            this.GetIntestazioneLicenzaAsync(pw, clienteID, null);
        }
        
        /// <summary>
        /// Takes only the pw and clienteID arguments, the same pair the blocking call sends, in the
        /// same order.
        /// </summary>
        public void GetIntestazioneLicenzaAsync(string pw, int clienteID, object userState) {
            if ((this.GetIntestazioneLicenzaOperationCompleted == null)) {
                this.GetIntestazioneLicenzaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetIntestazioneLicenzaOperationCompleted);
            }
            this.InvokeAsync("GetIntestazioneLicenza", new object[] {
                        pw,
                        clienteID}, this.GetIntestazioneLicenzaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Delivers the decoded IntestSructure, or the error, to GetIntestazioneLicenzaCompleted
        /// subscribers.
        /// </summary>
        private void OnGetIntestazioneLicenzaOperationCompleted(object arg) {
            if ((this.GetIntestazioneLicenzaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetIntestazioneLicenzaCompleted(this, new GetIntestazioneLicenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Declared void, so success is signalled only by the absence of an exception. keyCode is
        /// sent as an unsigned 32-bit value and swList as a signed 64-bit value.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetHardKey", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void SetHardKey(string pw, uint keyCode, int clienteID, long swList, bool rete, int numLicenze) {
            // The array Invoke returns is discarded because the operation declares no return
            // value.
            this.Invoke("SetHardKey", new object[] {
                        pw,
                        keyCode,
                        clienteID,
                        swList,
                        rete,
                        numLicenze});
        }
        
        public void SetHardKeyAsync(string pw, uint keyCode, int clienteID, long swList, bool rete, int numLicenze) {
            this.SetHardKeyAsync(pw, keyCode, clienteID, swList, rete, numLicenze, null);
        }
        
        /// <summary>
        /// Only the blocking SetHardKey carries the SOAP attribute. InvokeAsync finds the
        /// serialization rules through the name string, so that string must match the blocking
        /// method's name exactly.
        /// </summary>
        public void SetHardKeyAsync(string pw, uint keyCode, int clienteID, long swList, bool rete, int numLicenze, object userState) {
            if ((this.SetHardKeyOperationCompleted == null)) {
                this.SetHardKeyOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSetHardKeyOperationCompleted);
            }
            this.InvokeAsync("SetHardKey", new object[] {
                        pw,
                        keyCode,
                        clienteID,
                        swList,
                        rete,
                        numLicenze}, this.SetHardKeyOperationCompleted, userState);
        }
        
        /// <summary>
        /// With no return value there are no Results to pass on. The plain AsyncCompletedEventArgs
        /// therefore carries only the error, the cancel flag and the token.
        /// </summary>
        private void OnSetHardKeyOperationCompleted(object arg) {
            if ((this.SetHardKeyCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Subscribers should inspect Error, because this event is the only place an async
                // SetHardKey failure appears.
                this.SetHardKeyCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Takes the same arguments as SetHardKey plus a trailing modList. The two are told apart
        /// by their separate SOAP actions and operation names, not by argument count.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetHardKey2", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void SetHardKey2(string pw, uint keyCode, int clienteID, long swList, bool rete, int numLicenze, long modList) {
            // modList goes last in the array, matching its place in the signature. The first six
            // entries keep the same order as in SetHardKey.
            this.Invoke("SetHardKey2", new object[] {
                        pw,
                        keyCode,
                        clienteID,
                        swList,
                        rete,
                        numLicenze,
                        modList});
        }
        
        public void SetHardKey2Async(string pw, uint keyCode, int clienteID, long swList, bool rete, int numLicenze, long modList) {
            this.SetHardKey2Async(pw, keyCode, clienteID, swList, rete, numLicenze, modList, null);
        }
        
        /// <summary>
        /// Like the SetHardKey starter, but it uses its own cached delegate, so completions of the
        /// two variants reach different events.
        /// </summary>
        public void SetHardKey2Async(string pw, uint keyCode, int clienteID, long swList, bool rete, int numLicenze, long modList, object userState) {
            if ((this.SetHardKey2OperationCompleted == null)) {
                this.SetHardKey2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnSetHardKey2OperationCompleted);
            }
            this.InvokeAsync("SetHardKey2", new object[] {
                        pw,
                        keyCode,
                        clienteID,
                        swList,
                        rete,
                        numLicenze,
                        modList}, this.SetHardKey2OperationCompleted, userState);
        }
        
        /// <summary>
        /// Raised with plain AsyncCompletedEventArgs because SetHardKey2 returns nothing.
        /// </summary>
        private void OnSetHardKey2OperationCompleted(object arg) {
            if ((this.SetHardKey2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SetHardKey2Completed(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Returns the service's verdict for the given keyCode, clienteID and swList combination as
        /// a boolean.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CheckHardKey", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CheckHardKey(string pw, uint keyCode, int clienteID, long swList) {
            object[] results = this.Invoke("CheckHardKey", new object[] {
                        pw,
                        keyCode,
                        clienteID,
                        swList});
            // Unboxing element zero to bool throws NullReferenceException if the reply carries no
            // value. The string-returning calls instead yield null in that case.
            return ((bool)(results[0]));
        }
        
        public void CheckHardKeyAsync(string pw, uint keyCode, int clienteID, long swList) {
            this.CheckHardKeyAsync(pw, keyCode, clienteID, swList, null);
        }
        
        /// <summary>
        /// The userState given here comes back in the completed event's args, so one handler can
        /// serve several pending checks.
        /// </summary>
        public void CheckHardKeyAsync(string pw, uint keyCode, int clienteID, long swList, object userState) {
            if ((this.CheckHardKeyOperationCompleted == null)) {
                this.CheckHardKeyOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCheckHardKeyOperationCompleted);
            }
            this.InvokeAsync("CheckHardKey", new object[] {
                        pw,
                        keyCode,
                        clienteID,
                        swList}, this.CheckHardKeyOperationCompleted, userState);
        }
        
        /// <summary>
        /// Wraps the boolean result in CheckHardKeyCompletedEventArgs for CheckHardKeyCompleted
        /// subscribers.
        /// </summary>
        private void OnCheckHardKeyOperationCompleted(object arg) {
            if ((this.CheckHardKeyCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CheckHardKeyCompleted(this, new CheckHardKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Same check as CheckHardKey with a trailing listaModuli argument. It is named differently
        /// from the modList argument of SetHardKey2, and the element name sent follows the
        /// parameter name.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CheckHardKey2", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CheckHardKey2(string pw, uint keyCode, int clienteID, long swList, long listaModuli) {
            object[] results = this.Invoke("CheckHardKey2", new object[] {
                        pw,
                        keyCode,
                        clienteID,
                        swList,
                        listaModuli});
            // The same unboxing rule applies: a missing value throws instead of reading as false.
            return ((bool)(results[0]));
        }
        
        public void CheckHardKey2Async(string pw, uint keyCode, int clienteID, long swList, long listaModuli) {
            this.CheckHardKey2Async(pw, keyCode, clienteID, swList, listaModuli, null);
        }
        
        /// <summary>
        /// Sends the five arguments in the signature's order through the cached CheckHardKey2
        /// delegate.
        /// </summary>
        public void CheckHardKey2Async(string pw, uint keyCode, int clienteID, long swList, long listaModuli, object userState) {
            if ((this.CheckHardKey2OperationCompleted == null)) {
                this.CheckHardKey2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnCheckHardKey2OperationCompleted);
            }
            this.InvokeAsync("CheckHardKey2", new object[] {
                        pw,
                        keyCode,
                        clienteID,
                        swList,
                        listaModuli}, this.CheckHardKey2OperationCompleted, userState);
        }
        
        /// <summary>
        /// Delivers the boolean from CheckHardKey2 through its own typed args, so it never reaches
        /// CheckHardKeyCompleted handlers.
        /// </summary>
        private void OnCheckHardKey2OperationCompleted(object arg) {
            if ((this.CheckHardKey2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CheckHardKey2Completed(this, new CheckHardKey2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Void operation taking keyCode, clienteID and the rete flag. As with SetHardKey, only an
        /// exception reports failure.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ResetHardKey", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void ResetHardKey(string pw, uint keyCode, int clienteID, bool rete) {
            this.Invoke("ResetHardKey", new object[] {
                        pw,
                        keyCode,
                        clienteID,
                        rete});
        }
        
        public void ResetHardKeyAsync(string pw, uint keyCode, int clienteID, bool rete) {
            this.ResetHardKeyAsync(pw, keyCode, clienteID, rete, null);
        }
        
        /// <summary>
        /// Starts ResetHardKey asynchronously. Its outcome is visible only as Error or Cancelled on
        /// ResetHardKeyCompleted.
        /// </summary>
        public void ResetHardKeyAsync(string pw, uint keyCode, int clienteID, bool rete, object userState) {
            if ((this.ResetHardKeyOperationCompleted == null)) {
                this.ResetHardKeyOperationCompleted = new System.Threading.SendOrPostCallback(this.OnResetHardKeyOperationCompleted);
            }
            this.InvokeAsync("ResetHardKey", new object[] {
                        pw,
                        keyCode,
                        clienteID,
                        rete}, this.ResetHardKeyOperationCompleted, userState);
        }
        
        /// <summary>
        /// No result to forward, so plain AsyncCompletedEventArgs is used, as for the other void
        /// operations.
        /// </summary>
        private void OnResetHardKeyOperationCompleted(object arg) {
            if ((this.ResetHardKeyCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ResetHardKeyCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The base64Binary element type sends fileData as one base64 text element, which grows by
        /// about a third: 3 bytes become 4 characters, so 300 KB becomes about 400 KB. The whole
        /// file travels in memory in a single request.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UploadRUFile", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int UploadRUFile(string pw, int idCliente, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] fileData, string fileName, int sendEmail) {
            // fileData is placed in the array as the caller's byte array. The base64 encoding
            // happens when the request is serialized, not here.
            object[] results = this.Invoke("UploadRUFile", new object[] {
                        pw,
                        idCliente,
                        fileData,
                        fileName,
                        sendEmail});
            // The int in element zero is unboxed, so a missing value throws. sendEmail is an int
            // and is passed through unchanged.
            return ((int)(results[0]));
        }
        
        public void UploadRUFileAsync(string pw, int idCliente, byte[] fileData, string fileName, int sendEmail) {
            this.UploadRUFileAsync(pw, idCliente, fileData, fileName, sendEmail, null);
        }
        
        /// <summary>
        /// This overload's fileData parameter has no base64Binary attribute. The encoding still
        /// comes from the blocking UploadRUFile, because InvokeAsync reads that method's metadata
        /// by name.
        /// </summary>
        public void UploadRUFileAsync(string pw, int idCliente, byte[] fileData, string fileName, int sendEmail, object userState) {
            if ((this.UploadRUFileOperationCompleted == null)) {
                this.UploadRUFileOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUploadRUFileOperationCompleted);
            }
            this.InvokeAsync("UploadRUFile", new object[] {
                        pw,
                        idCliente,
                        fileData,
                        fileName,
                        sendEmail}, this.UploadRUFileOperationCompleted, userState);
        }
        
        /// <summary>
        /// Passes the integer returned by the upload to UploadRUFileCompleted subscribers through
        /// UploadRUFileCompletedEventArgs.
        /// </summary>
        private void OnUploadRUFileOperationCompleted(object arg) {
            if ((this.UploadRUFileCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UploadRUFileCompleted(this, new UploadRUFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The reply carries a serialized DataTable, which XmlSerializer rebuilds with the columns
        /// and rows the service sends. The caller therefore sees whatever columns the server
        /// chooses.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetInfoLicenze", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetInfoLicenze(string pw, int clienteID) {
            object[] results = this.Invoke("GetInfoLicenze", new object[] {
                        pw,
                        clienteID});
            // A missing table casts to null, so callers should test for null before reading Rows.
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetInfoLicenzeAsync(string pw, int clienteID) {
            this.GetInfoLicenzeAsync(pw, clienteID, null);
        }
        
        /// <summary>
        /// Shares the pw and clienteID argument pair with GetIntestazioneLicenza but keeps its own
        /// callback field and event.
        /// </summary>
        public void GetInfoLicenzeAsync(string pw, int clienteID, object userState) {
            if ((this.GetInfoLicenzeOperationCompleted == null)) {
                this.GetInfoLicenzeOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetInfoLicenzeOperationCompleted);
            }
            this.InvokeAsync("GetInfoLicenze", new object[] {
                        pw,
                        clienteID}, this.GetInfoLicenzeOperationCompleted, userState);
        }
        
        /// <summary>
        /// The DataTable reaches handlers through GetInfoLicenzeCompletedEventArgs, on the context
        /// that started the call.
        /// </summary>
        private void OnGetInfoLicenzeOperationCompleted(object arg) {
            if ((this.GetInfoLicenzeCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetInfoLicenzeCompleted(this, new GetInfoLicenzeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The only operation here taking nothing but pw, so its request element has a single
        /// child.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetUtilizziImpropri", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetUtilizziImpropri(string pw) {
            object[] results = this.Invoke("GetUtilizziImpropri", new object[] {
                        pw});
            // The result is a DataTable rebuilt from the reply; a missing table yields null.
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetUtilizziImpropriAsync(string pw) {
            this.GetUtilizziImpropriAsync(pw, null);
        }
        
        /// <summary>
        /// With one argument the object array has a single entry, and the token still travels
        /// separately as userState.
        /// </summary>
        public void GetUtilizziImpropriAsync(string pw, object userState) {
            if ((this.GetUtilizziImpropriOperationCompleted == null)) {
                this.GetUtilizziImpropriOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetUtilizziImpropriOperationCompleted);
            }
            this.InvokeAsync("GetUtilizziImpropri", new object[] {
                        pw}, this.GetUtilizziImpropriOperationCompleted, userState);
        }
        
        /// <summary>
        /// Forwards GetUtilizziImpropri results, or the error, to its subscribers.
        /// </summary>
        private void OnGetUtilizziImpropriOperationCompleted(object arg) {
            if ((this.GetUtilizziImpropriCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetUtilizziImpropriCompleted(this, new GetUtilizziImpropriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Boolean query keyed by clienteID alone. Unboxing a missing reply throws, as with
        /// CheckHardKey.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsClienteSenzaAttivazioni", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsClienteSenzaAttivazioni(string pw, int clienteID) {
            object[] results = this.Invoke("IsClienteSenzaAttivazioni", new object[] {
                        pw,
                        clienteID});
            return ((bool)(results[0]));
        }
        
        public void IsClienteSenzaAttivazioniAsync(string pw, int clienteID) {
            this.IsClienteSenzaAttivazioniAsync(pw, clienteID, null);
        }
        
        /// <summary>
        /// Uses its own cached delegate, so overlapping calls to this and other boolean operations
        /// stay separate.
        /// </summary>
        public void IsClienteSenzaAttivazioniAsync(string pw, int clienteID, object userState) {
            if ((this.IsClienteSenzaAttivazioniOperationCompleted == null)) {
                this.IsClienteSenzaAttivazioniOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsClienteSenzaAttivazioniOperationCompleted);
            }
            this.InvokeAsync("IsClienteSenzaAttivazioni", new object[] {
                        pw,
                        clienteID}, this.IsClienteSenzaAttivazioniOperationCompleted, userState);
        }
        
        /// <summary>
        /// Wraps the boolean in IsClienteSenzaAttivazioniCompletedEventArgs before raising the
        /// event.
        /// </summary>
        private void OnIsClienteSenzaAttivazioniOperationCompleted(object arg) {
            if ((this.IsClienteSenzaAttivazioniCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsClienteSenzaAttivazioniCompleted(this, new IsClienteSenzaAttivazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Boolean query keyed by clienteID and softwareID. The element names sent are those two
        /// parameter names.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/LicenseExists", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool LicenseExists(string pw, int clienteID, int softwareID) {
            object[] results = this.Invoke("LicenseExists", new object[] {
                        pw,
                        clienteID,
                        softwareID});
            return ((bool)(results[0]));
        }
        
        public void LicenseExistsAsync(string pw, int clienteID, int softwareID) {
            this.LicenseExistsAsync(pw, clienteID, softwareID, null);
        }
        
        /// <summary>
        /// The userState token is the only way a shared handler can match a LicenseExists
        /// completion to the request that started it.
        /// </summary>
        public void LicenseExistsAsync(string pw, int clienteID, int softwareID, object userState) {
            if ((this.LicenseExistsOperationCompleted == null)) {
                this.LicenseExistsOperationCompleted = new System.Threading.SendOrPostCallback(this.OnLicenseExistsOperationCompleted);
            }
            this.InvokeAsync("LicenseExists", new object[] {
                        pw,
                        clienteID,
                        softwareID}, this.LicenseExistsOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises LicenseExistsCompleted only when a subscriber exists, the same as every other
        /// handler here.
        /// </summary>
        private void OnLicenseExistsOperationCompleted(object arg) {
            if ((this.LicenseExistsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.LicenseExistsCompleted(this, new LicenseExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Same argument triple as LicenseExists, but the reply is a string cast from element zero,
        /// so a missing value becomes null.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreaContrattoLicenza", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string CreaContrattoLicenza(string pw, int clienteID, int softwareID) {
            object[] results = this.Invoke("CreaContrattoLicenza", new object[] {
                        pw,
                        clienteID,
                        softwareID});
            return ((string)(results[0]));
        }
        
        public void CreaContrattoLicenzaAsync(string pw, int clienteID, int softwareID) {
            this.CreaContrattoLicenzaAsync(pw, clienteID, softwareID, null);
        }
        
        /// <summary>
        /// Sends pw, clienteID and softwareID in that order through the cached CreaContrattoLicenza
        /// delegate.
        /// </summary>
        public void CreaContrattoLicenzaAsync(string pw, int clienteID, int softwareID, object userState) {
            if ((this.CreaContrattoLicenzaOperationCompleted == null)) {
                this.CreaContrattoLicenzaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCreaContrattoLicenzaOperationCompleted);
            }
            this.InvokeAsync("CreaContrattoLicenza", new object[] {
                        pw,
                        clienteID,
                        softwareID}, this.CreaContrattoLicenzaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Hands the string result to CreaContrattoLicenzaCompleted handlers through the typed
        /// args.
        /// </summary>
        private void OnCreaContrattoLicenzaOperationCompleted(object arg) {
            if ((this.CreaContrattoLicenzaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CreaContrattoLicenzaCompleted(this, new CreaContrattoLicenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Takes the same three arguments again and returns a boolean. A missing reply value throws
        /// on unboxing rather than reading as false.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/InviaContratto", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool InviaContratto(string pw, int clienteID, int softwareID) {
            object[] results = this.Invoke("InviaContratto", new object[] {
                        pw,
                        clienteID,
                        softwareID});
            return ((bool)(results[0]));
        }
        
        public void InviaContrattoAsync(string pw, int clienteID, int softwareID) {
            this.InviaContrattoAsync(pw, clienteID, softwareID, null);
        }
        
        /// <summary>
        /// Starts InviaContratto asynchronously. Its boolean arrives through
        /// InviaContrattoCompleted.
        /// </summary>
        public void InviaContrattoAsync(string pw, int clienteID, int softwareID, object userState) {
            if ((this.InviaContrattoOperationCompleted == null)) {
                this.InviaContrattoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnInviaContrattoOperationCompleted);
            }
            this.InvokeAsync("InviaContratto", new object[] {
                        pw,
                        clienteID,
                        softwareID}, this.InviaContrattoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Typed args carry the boolean to InviaContrattoCompleted subscribers.
        /// </summary>
        private void OnInviaContrattoOperationCompleted(object arg) {
            if ((this.InviaContrattoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.InviaContrattoCompleted(this, new InviaContrattoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// dataScadenza is written as an xsd dateTime whose form follows its Kind: UTC values get a
        /// Z suffix, local values get an offset, and unspecified values get neither. The same
        /// instant can therefore reach the server as different text.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetSoftwareTempo", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void SetSoftwareTempo(string pw, int userID, int swID, System.DateTime dataScadenza) {
            // Void operation, so the result array is dropped and only an exception reports a
            // failure.
            this.Invoke("SetSoftwareTempo", new object[] {
                        pw,
                        userID,
                        swID,
                        dataScadenza});
        }
        
        public void SetSoftwareTempoAsync(string pw, int userID, int swID, System.DateTime dataScadenza) {
            this.SetSoftwareTempoAsync(pw, userID, swID, dataScadenza, null);
        }
        
        /// <summary>
        /// Callers who need the date's Kind preserved must set it before this call, because
        /// serialization happens when the request is built.
        /// </summary>
        public void SetSoftwareTempoAsync(string pw, int userID, int swID, System.DateTime dataScadenza, object userState) {
            if ((this.SetSoftwareTempoOperationCompleted == null)) {
                this.SetSoftwareTempoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSetSoftwareTempoOperationCompleted);
            }
            this.InvokeAsync("SetSoftwareTempo", new object[] {
                        pw,
                        userID,
                        swID,
                        dataScadenza}, this.SetSoftwareTempoOperationCompleted, userState);
        }
        
        /// <summary>
        /// No return value, so plain AsyncCompletedEventArgs reports only the error, the cancel
        /// flag and the token.
        /// </summary>
        private void OnSetSoftwareTempoOperationCompleted(object arg) {
            if ((this.SetSoftwareTempoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SetSoftwareTempoCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Boolean query keyed by userID and swID, the same pair later sent to GetVersioneLicenza
        /// and GetScadenzaLicenzaTempo.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsLicenzaTempo", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsLicenzaTempo(string pw, int userID, int swID) {
            object[] results = this.Invoke("IsLicenzaTempo", new object[] {
                        pw,
                        userID,
                        swID});
            return ((bool)(results[0]));
        }
        
        public void IsLicenzaTempoAsync(string pw, int userID, int swID) {
            this.IsLicenzaTempoAsync(pw, userID, swID, null);
        }
        
        /// <summary>
        /// Same lazy delegate setup as every other async starter, keeping one cached callback for
        /// IsLicenzaTempo.
        /// </summary>
        public void IsLicenzaTempoAsync(string pw, int userID, int swID, object userState) {
            if ((this.IsLicenzaTempoOperationCompleted == null)) {
                this.IsLicenzaTempoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsLicenzaTempoOperationCompleted);
            }
            this.InvokeAsync("IsLicenzaTempo", new object[] {
                        pw,
                        userID,
                        swID}, this.IsLicenzaTempoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Wraps the boolean in IsLicenzaTempoCompletedEventArgs for subscribers.
        /// </summary>
        private void OnIsLicenzaTempoOperationCompleted(object arg) {
            if ((this.IsLicenzaTempoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsLicenzaTempoCompleted(this, new IsLicenzaTempoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Returns a string read from element zero. A missing value yields null instead of
        /// throwing.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetVersioneLicenza", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetVersioneLicenza(string pw, int userID, int swID) {
            object[] results = this.Invoke("GetVersioneLicenza", new object[] {
                        pw,
                        userID,
                        swID});
            return ((string)(results[0]));
        }
        
        public void GetVersioneLicenzaAsync(string pw, int userID, int swID) {
            this.GetVersioneLicenzaAsync(pw, userID, swID, null);
        }
        
        /// <summary>
        /// Sends pw, userID and swID in signature order under the GetVersioneLicenza operation
        /// name.
        /// </summary>
        public void GetVersioneLicenzaAsync(string pw, int userID, int swID, object userState) {
            if ((this.GetVersioneLicenzaOperationCompleted == null)) {
                this.GetVersioneLicenzaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetVersioneLicenzaOperationCompleted);
            }
            this.InvokeAsync("GetVersioneLicenza", new object[] {
                        pw,
                        userID,
                        swID}, this.GetVersioneLicenzaOperationCompleted, userState);
        }
        
        /// <summary>
        /// Delivers the string, or the error, through GetVersioneLicenzaCompletedEventArgs.
        /// </summary>
        private void OnGetVersioneLicenzaOperationCompleted(object arg) {
            if ((this.GetVersioneLicenzaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetVersioneLicenzaCompleted(this, new GetVersioneLicenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Returns the service's date for the given userID and swID. The Kind of the returned
        /// DateTime depends on how the reply writes the value, so compare it with local times only
        /// after converting.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetScadenzaLicenzaTempo", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.DateTime GetScadenzaLicenzaTempo(string pw, int userID, int swID) {
            object[] results = this.Invoke("GetScadenzaLicenzaTempo", new object[] {
                        pw,
                        userID,
                        swID});
            // Unboxing element zero to DateTime throws if the reply carries no value, unlike the
            // string operations above.
            return ((System.DateTime)(results[0]));
        }
    }
}
