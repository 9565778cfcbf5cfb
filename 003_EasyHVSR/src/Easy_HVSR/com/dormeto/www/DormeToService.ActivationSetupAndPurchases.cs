/*
 * Exposes operations of a remote SOAP web service as methods on DormeToService, each usable either
 * as a blocking call or as an event-based asynchronous call. A blocking method packs its arguments
 * into an object array in parameter order, hands it to Invoke with the operation name, and casts
 * the first element of the returned array to its return type; void operations ignore that array.
 * Each pair of Async overloads funnels into the one taking userState, which creates the
 * operation's SendOrPostCallback field on first use and passes it to InvokeAsync. When the call
 * ends, the base class routes the outcome to the matching private On...OperationCompleted method,
 * which wraps it in an event-args object and raises the operation's Completed event, or does
 * nothing if no handler is attached. The async path looks up the blocking method with the same
 * name for its SOAP metadata, so the name strings in each pair must stay identical to the method
 * names.
 */
namespace Easy_HVSR.com.dormeto.www {
    using System.Data;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    
    public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        /// <summary>
        /// GetActivationPath sends pw and idCliente as document/literal wrapped SOAP: both values
        /// become child elements of one wrapper element in the request namespace, under the
        /// SOAPAction given in the attribute. It blocks until the response arrives; a SOAP fault or
        /// transport failure comes out of Invoke as an exception rather than as a return value.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/GetActivationPath", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetActivationPath(string pw, int idCliente) {
            // The array order must match this method's parameter order, because Invoke maps
            // elements by position onto the parameters of the method it finds under the name
            // "GetActivationPath"; renaming the string without renaming the method breaks that
            // lookup.
            object[] results = this.Invoke("GetActivationPath", new object[] {
                        pw,
                        idCliente});
            // results holds the response values in order, with the return value first; this is a
            // reference cast, so a null value comes back as null instead of throwing.
            return ((string)(results[0]));
        }
        
        /// <summary>
        /// Passes a null userState, so a handler attached to GetActivationPathCompleted sees
        /// UserState as null for calls made through this overload.
        /// </summary>
        public void GetActivationPathAsync(string pw, int idCliente) {
            this.GetActivationPathAsync(pw, idCliente, null);
        }
        
        public void GetActivationPathAsync(string pw, int idCliente, object userState) {
            // The callback delegate is built on first use and then kept in the field, so later
            // calls reuse one delegate instead of allocating a new one each time.
            if ((this.GetActivationPathOperationCompleted == null)) {
                this.GetActivationPathOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetActivationPathOperationCompleted);
            }
            // Returns at once. InvokeAsync runs the request in the background and, when it
            // finishes, posts the stored callback through the synchronization context captured
            // when the call started, so a call begun on a UI thread has its completion run back on
            // that thread.
            this.InvokeAsync("GetActivationPath", new object[] {
                        pw,
                        idCliente}, this.GetActivationPathOperationCompleted, userState);
        }
        
        /// <summary>
        /// Receives the outcome posted by InvokeAsync; arg is the InvokeCompletedEventArgs the base
        /// class builds, which is why the cast below needs no type check.
        /// </summary>
        private void OnGetActivationPathOperationCompleted(object arg) {
            // With no subscriber the outcome, including any Error, is dropped here and nothing
            // else reports it.
            if ((this.GetActivationPathCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState are forwarded unchanged; reading the
                // string out of Results is left to GetActivationPathCompletedEventArgs.
                this.GetActivationPathCompleted(this, new GetActivationPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// GetRelativeActivationPath has the same wire shape as GetActivationPath, with the same
        /// two arguments and a string result, but travels under its own SOAPAction and wrapper
        /// element, so the service treats the two as separate operations.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/GetRelativeActivationPath", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetRelativeActivationPath(string pw, int idCliente) {
            // Example: GetRelativeActivationPath("abc", 7) sends a wrapper whose two children hold
            // "abc" and 7, then returns whatever string the response carries first.
            object[] results = this.Invoke("GetRelativeActivationPath", new object[] {
                        pw,
                        idCliente});
            return ((string)(results[0]));
        }
        
        /// <summary>
        /// Null userState; the handler cannot tell this call apart from other null-state calls by
        /// UserState alone.
        /// </summary>
        public void GetRelativeActivationPathAsync(string pw, int idCliente) {
            this.GetRelativeActivationPathAsync(pw, idCliente, null);
        }
        
        /// <summary>
        /// Passing a distinct userState per call lets one handler on
        /// GetRelativeActivationPathCompleted match each result to the request that produced it,
        /// since the same object comes back as UserState.
        /// </summary>
        public void GetRelativeActivationPathAsync(string pw, int idCliente, object userState) {
            if ((this.GetRelativeActivationPathOperationCompleted == null)) {
                this.GetRelativeActivationPathOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetRelativeActivationPathOperationCompleted);
            }
            this.InvokeAsync("GetRelativeActivationPath", new object[] {
                        pw,
                        idCliente}, this.GetRelativeActivationPathOperationCompleted, userState);
        }
        
        /// <summary>
        /// Same dispatch as the other completion methods: raise the typed event only if someone
        /// listens.
        /// </summary>
        private void OnGetRelativeActivationPathOperationCompleted(object arg) {
            if ((this.GetRelativeActivationPathCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetRelativeActivationPathCompleted(this, new GetRelativeActivationPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// AssemblaGsSentry declares no return value, so the blocking method only triggers the
        /// operation: success means Invoke returned without throwing once the response arrived.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/AssemblaGsSentry", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void AssemblaGsSentry(string pw, int idCliente) {
            // The array Invoke returns is not used, because the operation has no result to read.
            this.Invoke("AssemblaGsSentry", new object[] {
                        pw,
                        idCliente});
        }
        
        public void AssemblaGsSentryAsync(string pw, int idCliente) {
            this.AssemblaGsSentryAsync(pw, idCliente, null);
        }
        
        /// <summary>
        /// Same lazy creation as the other operations; the field is tied to
        /// OnAssemblaGsSentryOperationCompleted only.
        /// </summary>
        public void AssemblaGsSentryAsync(string pw, int idCliente, object userState) {
            if ((this.AssemblaGsSentryOperationCompleted == null)) {
                this.AssemblaGsSentryOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAssemblaGsSentryOperationCompleted);
            }
            this.InvokeAsync("AssemblaGsSentry", new object[] {
                        pw,
                        idCliente}, this.AssemblaGsSentryOperationCompleted, userState);
        }
        
        /// <summary>
        /// For a void operation the handler gets a plain AsyncCompletedEventArgs carrying only
        /// Error, Cancelled and UserState.
        /// </summary>
        private void OnAssemblaGsSentryOperationCompleted(object arg) {
            if ((this.AssemblaGsSentryCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // invokeArgs.Results is not passed on here, since there is no return value for a
                // handler to read.
                this.AssemblaGsSentryCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// RemoveAllSetupActivation takes only pw and, unlike most operations here, carries no
        /// client or software id in its request.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/RemoveAllSetupActivation", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void RemoveAllSetupActivation(string pw) {
            // A one-element array; its single entry becomes the only child of the wrapper element.
            this.Invoke("RemoveAllSetupActivation", new object[] {
                        pw});
        }
        
        public void RemoveAllSetupActivationAsync(string pw) {
            this.RemoveAllSetupActivationAsync(pw, null);
        }
        
        /// <summary>
        /// The userState overload is the single place where the callback is created and the
        /// asynchronous request is started.
        /// </summary>
        public void RemoveAllSetupActivationAsync(string pw, object userState) {
            if ((this.RemoveAllSetupActivationOperationCompleted == null)) {
                this.RemoveAllSetupActivationOperationCompleted = new System.Threading.SendOrPostCallback(this.OnRemoveAllSetupActivationOperationCompleted);
            }
            this.InvokeAsync("RemoveAllSetupActivation", new object[] {
                        pw}, this.RemoveAllSetupActivationOperationCompleted, userState);
        }
        
        /// <summary>
        /// On completion only the error, cancellation flag and userState reach the handler.
        /// </summary>
        private void OnRemoveAllSetupActivationOperationCompleted(object arg) {
            if ((this.RemoveAllSetupActivationCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.RemoveAllSetupActivationCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// HasHardwareKey returns a bool. Its id parameter is named clienteID whereas the earlier
        /// operations use idCliente; element names on the wire follow the parameter names, so
        /// renaming either parameter changes the request the service receives.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/HasHardwareKey", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool HasHardwareKey(string pw, int clienteID) {
            // Two values in parameter order, pw then clienteID.
            object[] results = this.Invoke("HasHardwareKey", new object[] {
                        pw,
                        clienteID});
            // This unboxes results[0]; a null there would throw NullReferenceException rather than
            // yield false.
            return ((bool)(results[0]));
        }
        
        public void HasHardwareKeyAsync(string pw, int clienteID) {
            this.HasHardwareKeyAsync(pw, clienteID, null);
        }
        
        /// <summary>
        /// Each operation keeps its own callback field, so async calls to different operations
        /// never share a completion path.
        /// </summary>
        public void HasHardwareKeyAsync(string pw, int clienteID, object userState) {
            if ((this.HasHardwareKeyOperationCompleted == null)) {
                this.HasHardwareKeyOperationCompleted = new System.Threading.SendOrPostCallback(this.OnHasHardwareKeyOperationCompleted);
            }
            this.InvokeAsync("HasHardwareKey", new object[] {
                        pw,
                        clienteID}, this.HasHardwareKeyOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises HasHardwareKeyCompleted with the full Results array handed to
        /// HasHardwareKeyCompletedEventArgs.
        /// </summary>
        private void OnHasHardwareKeyOperationCompleted(object arg) {
            if ((this.HasHardwareKeyCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.HasHardwareKeyCompleted(this, new HasHardwareKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// HasHardwareKeyType adds netKey as a third element after clienteID; the element order in
        /// the wrapper follows the parameter list.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/HasHardwareKeyType", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool HasHardwareKeyType(string pw, int clienteID, bool netKey) {
            // Example: HasHardwareKeyType("abc", 7, true) sends children pw, clienteID and netKey
            // holding "abc", 7 and true, and returns the bool read back from results[0].
            object[] results = this.Invoke("HasHardwareKeyType", new object[] {
                        pw,
                        clienteID,
                        netKey});
            return ((bool)(results[0]));
        }
        
        public void HasHardwareKeyTypeAsync(string pw, int clienteID, bool netKey) {
            this.HasHardwareKeyTypeAsync(pw, clienteID, netKey, null);
        }
        
        /// <summary>
        /// The four-argument overload builds the callback on first use and forwards netKey in the
        /// same position as the blocking call.
        /// </summary>
        public void HasHardwareKeyTypeAsync(string pw, int clienteID, bool netKey, object userState) {
            if ((this.HasHardwareKeyTypeOperationCompleted == null)) {
                this.HasHardwareKeyTypeOperationCompleted = new System.Threading.SendOrPostCallback(this.OnHasHardwareKeyTypeOperationCompleted);
            }
            this.InvokeAsync("HasHardwareKeyType", new object[] {
                        pw,
                        clienteID,
                        netKey}, this.HasHardwareKeyTypeOperationCompleted, userState);
        }
        
        private void OnHasHardwareKeyTypeOperationCompleted(object arg) {
            if ((this.HasHardwareKeyTypeCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.HasHardwareKeyTypeCompleted(this, new HasHardwareKeyTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// GetListaSoftwareHardKey returns an int array that the serializer rebuilds from the
        /// repeated items inside the response element.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/GetListaSoftwareHardKey", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int[] GetListaSoftwareHardKey(string pw, int clienteID) {
            object[] results = this.Invoke("GetListaSoftwareHardKey", new object[] {
                        pw,
                        clienteID});
            // A reference cast: a null in results[0] is returned to the caller as null, not as an
            // empty array.
            return ((int[])(results[0]));
        }
        
        public void GetListaSoftwareHardKeyAsync(string pw, int clienteID) {
            this.GetListaSoftwareHardKeyAsync(pw, clienteID, null);
        }
        
        /// <summary>
        /// Starts the request and returns at once; the int array arrives later through
        /// GetListaSoftwareHardKeyCompleted.
        /// </summary>
        public void GetListaSoftwareHardKeyAsync(string pw, int clienteID, object userState) {
            if ((this.GetListaSoftwareHardKeyOperationCompleted == null)) {
                this.GetListaSoftwareHardKeyOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetListaSoftwareHardKeyOperationCompleted);
            }
            this.InvokeAsync("GetListaSoftwareHardKey", new object[] {
                        pw,
                        clienteID}, this.GetListaSoftwareHardKeyOperationCompleted, userState);
        }
        
        private void OnGetListaSoftwareHardKeyOperationCompleted(object arg) {
            if ((this.GetListaSoftwareHardKeyCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetListaSoftwareHardKeyCompleted(this, new GetListaSoftwareHardKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// ElencoSoftwareAcquistati returns SwDataLicense records; the XmlArrayItem attribute with
        /// IsNullable set to false tells the serializer that the array's items are not written as
        /// nil elements.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/ElencoSoftwareAcquistati", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayItemAttribute(IsNullable=false)]
        public SwDataLicense[] ElencoSoftwareAcquistati(string pw, int clienteID) {
            object[] results = this.Invoke("ElencoSoftwareAcquistati", new object[] {
                        pw,
                        clienteID});
            // The cast yields the SwDataLicense array the serializer produced for the first
            // response value.
            return ((SwDataLicense[])(results[0]));
        }
        
        public void ElencoSoftwareAcquistatiAsync(string pw, int clienteID) {
            this.ElencoSoftwareAcquistatiAsync(pw, clienteID, null);
        }
        
        public void ElencoSoftwareAcquistatiAsync(string pw, int clienteID, object userState) {
            if ((this.ElencoSoftwareAcquistatiOperationCompleted == null)) {
                this.ElencoSoftwareAcquistatiOperationCompleted = new System.Threading.SendOrPostCallback(this.OnElencoSoftwareAcquistatiOperationCompleted);
            }
            this.InvokeAsync("ElencoSoftwareAcquistati", new object[] {
                        pw,
                        clienteID}, this.ElencoSoftwareAcquistatiOperationCompleted, userState);
        }
        
        /// <summary>
        /// Passes Results to ElencoSoftwareAcquistatiCompletedEventArgs; the array stays inside
        /// Results until that type reads it.
        /// </summary>
        private void OnElencoSoftwareAcquistatiOperationCompleted(object arg) {
            if ((this.ElencoSoftwareAcquistatiCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ElencoSoftwareAcquistatiCompleted(this, new ElencoSoftwareAcquistatiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// ElencoModuliAcquistati has the same signature and array-item rule as
        /// ElencoSoftwareAcquistati and differs only in the operation name and SOAPAction it sends.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/ElencoModuliAcquistati", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayItemAttribute(IsNullable=false)]
        public SwDataLicense[] ElencoModuliAcquistati(string pw, int clienteID) {
            object[] results = this.Invoke("ElencoModuliAcquistati", new object[] {
                        pw,
                        clienteID});
            return ((SwDataLicense[])(results[0]));
        }
        
        public void ElencoModuliAcquistatiAsync(string pw, int clienteID) {
            this.ElencoModuliAcquistatiAsync(pw, clienteID, null);
        }
        
        /// <summary>
        /// Calls made while another ElencoModuliAcquistati request is pending all complete through
        /// the same stored callback.
        /// </summary>
        public void ElencoModuliAcquistatiAsync(string pw, int clienteID, object userState) {
            if ((this.ElencoModuliAcquistatiOperationCompleted == null)) {
                this.ElencoModuliAcquistatiOperationCompleted = new System.Threading.SendOrPostCallback(this.OnElencoModuliAcquistatiOperationCompleted);
            }
            this.InvokeAsync("ElencoModuliAcquistati", new object[] {
                        pw,
                        clienteID}, this.ElencoModuliAcquistatiOperationCompleted, userState);
        }
        
        private void OnElencoModuliAcquistatiOperationCompleted(object arg) {
            if ((this.ElencoModuliAcquistatiCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ElencoModuliAcquistatiCompleted(this, new ElencoModuliAcquistatiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// GetTabellaModuliAcquistati returns a DataTable, which the serializer rebuilds from the
        /// schema and rows carried inside the response element, so its columns and types are set by
        /// what the server sends.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/GetTabellaModuliAcquistati", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetTabellaModuliAcquistati(string pw, int clienteID) {
            object[] results = this.Invoke("GetTabellaModuliAcquistati", new object[] {
                        pw,
                        clienteID});
            // The cast hands back the deserialized DataTable as is; a null value passes through as
            // null.
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetTabellaModuliAcquistatiAsync(string pw, int clienteID) {
            this.GetTabellaModuliAcquistatiAsync(pw, clienteID, null);
        }
        
        public void GetTabellaModuliAcquistatiAsync(string pw, int clienteID, object userState) {
            if ((this.GetTabellaModuliAcquistatiOperationCompleted == null)) {
                this.GetTabellaModuliAcquistatiOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetTabellaModuliAcquistatiOperationCompleted);
            }
            this.InvokeAsync("GetTabellaModuliAcquistati", new object[] {
                        pw,
                        clienteID}, this.GetTabellaModuliAcquistatiOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises GetTabellaModuliAcquistatiCompleted only when a handler is attached.
        /// </summary>
        private void OnGetTabellaModuliAcquistatiOperationCompleted(object arg) {
            if ((this.GetTabellaModuliAcquistatiCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetTabellaModuliAcquistatiCompleted(this, new GetTabellaModuliAcquistatiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// EliminaModulo sends pw, clienteID, SoftwareID and ModuloId and returns nothing. The last
        /// parameter is spelled ModuloId here but ModuloID in AggiungiModulo; because element names
        /// follow parameter names and XML is case-sensitive, the two operations put differently
        /// spelled elements on the wire.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/EliminaModulo", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void EliminaModulo(string pw, int clienteID, int SoftwareID, int ModuloId) {
            // SoftwareID and ModuloId are both int, so swapping them in this array would compile
            // and send each value under the other's element name.
            this.Invoke("EliminaModulo", new object[] {
                        pw,
                        clienteID,
                        SoftwareID,
                        ModuloId});
        }
        
        public void EliminaModuloAsync(string pw, int clienteID, int SoftwareID, int ModuloId) {
            this.EliminaModuloAsync(pw, clienteID, SoftwareID, ModuloId, null);
        }
        
        /// <summary>
        /// Same order of values as the blocking call, so both paths send identical requests.
        /// </summary>
        public void EliminaModuloAsync(string pw, int clienteID, int SoftwareID, int ModuloId, object userState) {
            if ((this.EliminaModuloOperationCompleted == null)) {
                this.EliminaModuloOperationCompleted = new System.Threading.SendOrPostCallback(this.OnEliminaModuloOperationCompleted);
            }
            this.InvokeAsync("EliminaModulo", new object[] {
                        pw,
                        clienteID,
                        SoftwareID,
                        ModuloId}, this.EliminaModuloOperationCompleted, userState);
        }
        
        /// <summary>
        /// Void completion: only error, cancellation and userState are reported.
        /// </summary>
        private void OnEliminaModuloOperationCompleted(object arg) {
            if ((this.EliminaModuloCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.EliminaModuloCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// AggiungiModulo takes the same four values in the same order as EliminaModulo, under its
        /// own operation name and SOAPAction.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/AggiungiModulo", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void AggiungiModulo(string pw, int clienteID, int SoftwareID, int ModuloID) {
            // Four values in parameter order; as with EliminaModulo, the two int ids can be
            // swapped without a compiler error.
            this.Invoke("AggiungiModulo", new object[] {
                        pw,
                        clienteID,
                        SoftwareID,
                        ModuloID});
        }
        
        public void AggiungiModuloAsync(string pw, int clienteID, int SoftwareID, int ModuloID) {
            this.AggiungiModuloAsync(pw, clienteID, SoftwareID, ModuloID, null);
        }
        
        /// <summary>
        /// Lazily creates the callback and then starts the four-argument request in the background.
        /// </summary>
        public void AggiungiModuloAsync(string pw, int clienteID, int SoftwareID, int ModuloID, object userState) {
            if ((this.AggiungiModuloOperationCompleted == null)) {
                this.AggiungiModuloOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAggiungiModuloOperationCompleted);
            }
            this.InvokeAsync("AggiungiModulo", new object[] {
                        pw,
                        clienteID,
                        SoftwareID,
                        ModuloID}, this.AggiungiModuloOperationCompleted, userState);
        }
        
        /// <summary>
        /// The handler learns only whether the call failed or was cancelled, since no result comes
        /// back.
        /// </summary>
        private void OnAggiungiModuloOperationCompleted(object arg) {
            if ((this.AggiungiModuloCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AggiungiModuloCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// ElencoModuliAcquistabili returns a DataTable built from the schema and data in the
        /// response, the same way as GetTabellaModuliAcquistati.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/ElencoModuliAcquistabili", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable ElencoModuliAcquistabili(string pw, int clienteID) {
            object[] results = this.Invoke("ElencoModuliAcquistabili", new object[] {
                        pw,
                        clienteID});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void ElencoModuliAcquistabiliAsync(string pw, int clienteID) {
            this.ElencoModuliAcquistabiliAsync(pw, clienteID, null);
        }
        
        /// <summary>
        /// Asynchronous form of the same request; the table reaches the handler through
        /// ElencoModuliAcquistabiliCompletedEventArgs.
        /// </summary>
        public void ElencoModuliAcquistabiliAsync(string pw, int clienteID, object userState) {
            if ((this.ElencoModuliAcquistabiliOperationCompleted == null)) {
                this.ElencoModuliAcquistabiliOperationCompleted = new System.Threading.SendOrPostCallback(this.OnElencoModuliAcquistabiliOperationCompleted);
            }
            this.InvokeAsync("ElencoModuliAcquistabili", new object[] {
                        pw,
                        clienteID}, this.ElencoModuliAcquistabiliOperationCompleted, userState);
        }
        
        private void OnElencoModuliAcquistabiliOperationCompleted(object arg) {
            if ((this.ElencoModuliAcquistabiliCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ElencoModuliAcquistabiliCompleted(this, new ElencoModuliAcquistabiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// ElencoSoftwareEspandibili also takes pw and clienteID and returns a DataTable
        /// deserialized from the response.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/ElencoSoftwareEspandibili", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable ElencoSoftwareEspandibili(string pw, int clienteID) {
            object[] results = this.Invoke("ElencoSoftwareEspandibili", new object[] {
                        pw,
                        clienteID});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void ElencoSoftwareEspandibiliAsync(string pw, int clienteID) {
            this.ElencoSoftwareEspandibiliAsync(pw, clienteID, null);
        }
        
        /// <summary>
        /// Same lazy callback and InvokeAsync pattern, keyed to the name
        /// "ElencoSoftwareEspandibili".
        /// </summary>
        public void ElencoSoftwareEspandibiliAsync(string pw, int clienteID, object userState) {
            if ((this.ElencoSoftwareEspandibiliOperationCompleted == null)) {
                this.ElencoSoftwareEspandibiliOperationCompleted = new System.Threading.SendOrPostCallback(this.OnElencoSoftwareEspandibiliOperationCompleted);
            }
            this.InvokeAsync("ElencoSoftwareEspandibili", new object[] {
                        pw,
                        clienteID}, this.ElencoSoftwareEspandibiliOperationCompleted, userState);
        }
        
        private void OnElencoSoftwareEspandibiliOperationCompleted(object arg) {
            if ((this.ElencoSoftwareEspandibiliCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ElencoSoftwareEspandibiliCompleted(this, new ElencoSoftwareEspandibiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// ElencoModuliAcquistatiSoftware adds swID as a third element after clienteID and returns
        /// SwDataLicense items, which are not written as nil elements.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/ElencoModuliAcquistatiSoftware", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlArrayItemAttribute(IsNullable=false)]
        public SwDataLicense[] ElencoModuliAcquistatiSoftware(string pw, int clienteID, int swID) {
            // Example: ElencoModuliAcquistatiSoftware("abc", 7, 3) sends children holding "abc", 7
            // and 3 in that order.
            object[] results = this.Invoke("ElencoModuliAcquistatiSoftware", new object[] {
                        pw,
                        clienteID,
                        swID});
            return ((SwDataLicense[])(results[0]));
        }
        
        public void ElencoModuliAcquistatiSoftwareAsync(string pw, int clienteID, int swID) {
            this.ElencoModuliAcquistatiSoftwareAsync(pw, clienteID, swID, null);
        }
        
        /// <summary>
        /// Forwards swID in the same third position as the blocking call.
        /// </summary>
        public void ElencoModuliAcquistatiSoftwareAsync(string pw, int clienteID, int swID, object userState) {
            if ((this.ElencoModuliAcquistatiSoftwareOperationCompleted == null)) {
                this.ElencoModuliAcquistatiSoftwareOperationCompleted = new System.Threading.SendOrPostCallback(this.OnElencoModuliAcquistatiSoftwareOperationCompleted);
            }
            this.InvokeAsync("ElencoModuliAcquistatiSoftware", new object[] {
                        pw,
                        clienteID,
                        swID}, this.ElencoModuliAcquistatiSoftwareOperationCompleted, userState);
        }
        
        private void OnElencoModuliAcquistatiSoftwareOperationCompleted(object arg) {
            if ((this.ElencoModuliAcquistatiSoftwareCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ElencoModuliAcquistatiSoftwareCompleted(this, new ElencoModuliAcquistatiSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// ContaLicenzeRilasciate returns an int read from the first response value.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/ContaLicenzeRilasciate", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int ContaLicenzeRilasciate(string pw, int clienteID, int swId) {
            object[] results = this.Invoke("ContaLicenzeRilasciate", new object[] {
                        pw,
                        clienteID,
                        swId});
            // Unboxing requires results[0] to hold a boxed int: a response value of 3 comes back
            // boxed and is unboxed to 3, while a null there would throw.
            return ((int)(results[0]));
        }
        
        public void ContaLicenzeRilasciateAsync(string pw, int clienteID, int swId) {
            this.ContaLicenzeRilasciateAsync(pw, clienteID, swId, null);
        }
        
        /// <summary>
        /// Starts the request and returns immediately; the count arrives later through
        /// ContaLicenzeRilasciateCompletedEventArgs.
        /// </summary>
        public void ContaLicenzeRilasciateAsync(string pw, int clienteID, int swId, object userState) {
            if ((this.ContaLicenzeRilasciateOperationCompleted == null)) {
                this.ContaLicenzeRilasciateOperationCompleted = new System.Threading.SendOrPostCallback(this.OnContaLicenzeRilasciateOperationCompleted);
            }
            this.InvokeAsync("ContaLicenzeRilasciate", new object[] {
                        pw,
                        clienteID,
                        swId}, this.ContaLicenzeRilasciateOperationCompleted, userState);
        }
        
        private void OnContaLicenzeRilasciateOperationCompleted(object arg) {
            if ((this.ContaLicenzeRilasciateCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ContaLicenzeRilasciateCompleted(this, new ContaLicenzeRilasciateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// GetMaxCambiLicenze takes a single parameter named pass rather than pw, so its wrapper
        /// carries one child element named pass, and it sends no client or software id.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/GetMaxCambiLicenze", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int GetMaxCambiLicenze(string pass) {
            // One-element array matching the single parameter.
            object[] results = this.Invoke("GetMaxCambiLicenze", new object[] {
                        pass});
            return ((int)(results[0]));
        }
        
        public void GetMaxCambiLicenzeAsync(string pass) {
            this.GetMaxCambiLicenzeAsync(pass, null);
        }
        
        /// <summary>
        /// Lazily creates the callback, then sends the single value in the background.
        /// </summary>
        public void GetMaxCambiLicenzeAsync(string pass, object userState) {
            if ((this.GetMaxCambiLicenzeOperationCompleted == null)) {
                this.GetMaxCambiLicenzeOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetMaxCambiLicenzeOperationCompleted);
            }
            this.InvokeAsync("GetMaxCambiLicenze", new object[] {
                        pass}, this.GetMaxCambiLicenzeOperationCompleted, userState);
        }
        
        private void OnGetMaxCambiLicenzeOperationCompleted(object arg) {
            if ((this.GetMaxCambiLicenzeCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetMaxCambiLicenzeCompleted(this, new GetMaxCambiLicenzeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// BloccaPC sends pw, swID and four strings hw1 to hw4, in that order, and returns nothing;
        /// it carries no client id.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/BloccaPC", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void BloccaPC(string pw, int swID, string hw1, string hw2, string hw3, string hw4) {
            // Six values in parameter order; since hw1 to hw4 share the type string, a wrong order
            // here is not caught by the compiler and would send values under the wrong element
            // names.
            this.Invoke("BloccaPC", new object[] {
                        pw,
                        swID,
                        hw1,
                        hw2,
                        hw3,
                        hw4});
        }
        
        public void BloccaPCAsync(string pw, int swID, string hw1, string hw2, string hw3, string hw4) {
            this.BloccaPCAsync(pw, swID, hw1, hw2, hw3, hw4, null);
        }
        
        /// <summary>
        /// Seven-argument overload: the six request values plus userState, which is not sent to the
        /// service.
        /// </summary>
        public void BloccaPCAsync(string pw, int swID, string hw1, string hw2, string hw3, string hw4, object userState) {
            if ((this.BloccaPCOperationCompleted == null)) {
                this.BloccaPCOperationCompleted = new System.Threading.SendOrPostCallback(this.OnBloccaPCOperationCompleted);
            }
            this.InvokeAsync("BloccaPC", new object[] {
                        pw,
                        swID,
                        hw1,
                        hw2,
                        hw3,
                        hw4}, this.BloccaPCOperationCompleted, userState);
        }
        
        /// <summary>
        /// Reports only error, cancellation and userState for this void operation.
        /// </summary>
        private void OnBloccaPCOperationCompleted(object arg) {
            if ((this.BloccaPCCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.BloccaPCCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// SbloccaPC has the same six-argument shape as BloccaPC, but its second parameter is
        /// spelled swId, so that element's name differs in case from BloccaPC's swID.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.license-service.example/SbloccaPC", RequestNamespace="http://www.license-service.example/", ResponseNamespace="http://www.license-service.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void SbloccaPC(string pw, int swId, string hw1, string hw2, string hw3, string hw4) {
            // Values go in the same order as the parameters: pw, swId, then hw1 to hw4.
            this.Invoke("SbloccaPC", new object[] {
                        pw,
                        swId,
                        hw1,
                        hw2,
                        hw3,
                        hw4});
        }
        
        public void SbloccaPCAsync(string pw, int swId, string hw1, string hw2, string hw3, string hw4) {
            this.SbloccaPCAsync(pw, swId, hw1, hw2, hw3, hw4, null);
        }
        
        /// <summary>
        /// Same lazy creation as the other operations; the field is tied to
        /// OnSbloccaPCOperationCompleted.
        /// </summary>
        public void SbloccaPCAsync(string pw, int swId, string hw1, string hw2, string hw3, string hw4, object userState) {
            if ((this.SbloccaPCOperationCompleted == null)) {
                this.SbloccaPCOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSbloccaPCOperationCompleted);
            }
            // Returns at once; when the request finishes, the stored callback is posted with the
            // outcome and the userState passed here.
            this.InvokeAsync("SbloccaPC", new object[] {
                        pw,
                        swId,
                        hw1,
                        hw2,
                        hw3,
                        hw4}, this.SbloccaPCOperationCompleted, userState);
        }
    }
}
