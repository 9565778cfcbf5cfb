/*
 * Sends order-related operations to a remote SOAP service over HTTP, with each operation built
 * from the same small set of members. A blocking method passes its arguments, in declared order,
 * to the base Invoke. Invoke wraps them in an XML element named after the operation, posts it,
 * deserializes the reply, and the first element of the returned array is cast to the declared
 * return type. Async overloads without a userState forward null to an overload that creates one
 * SendOrPostCallback per operation on first use, caches it in a field and passes it to
 * InvokeAsync. When the reply arrives, that callback repackages the InvokeCompletedEventArgs into
 * a typed event-args object and raises the matching Completed event, but only if a handler is
 * attached. Operation-name strings, parameter names and attribute namespaces together form the
 * wire contract and must stay in step with the service.
 */
namespace Easy_HVSR.com.dormeto.www {
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.ComponentModel;
    using System.Data;
    
    
    public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        /// <summary>
        /// Starts a non-blocking call and returns at once. The outcome, including any exception,
        /// arrives later only through DeleteDettaglioOrdineModuliCompleted. userState is carried
        /// unchanged into the event args' UserState, so a handler can tell apart several calls that
        /// are in flight at once.
        /// </summary>
        public void DeleteDettaglioOrdineModuliAsync(string pw, int codiceOrdine, int codiceArticolo, object userState) {
            // The delegate is built on the first async call and kept in the field, so later calls
            // reuse one instance instead of allocating a new one each time. Nothing here resets it
            // afterwards.
            if ((this.DeleteDettaglioOrdineModuliOperationCompleted == null)) {
                this.DeleteDettaglioOrdineModuliOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteDettaglioOrdineModuliOperationCompleted);
            }
            // InvokeAsync locates the client method whose name equals this string and builds the
            // request from that method's SOAP attribute and parameter list. The string must
            // therefore match that method name exactly, and the array must list the three values
            // in that method's parameter order.
            this.InvokeAsync("DeleteDettaglioOrdineModuli", new object[] {
                        pw,
                        codiceOrdine,
                        codiceArticolo}, this.DeleteDettaglioOrdineModuliOperationCompleted, userState);
        }
        
        /// <summary>
        /// Invoked through the SynchronizationContext captured when InvokeAsync started. In a UI
        /// application the handler therefore usually runs on the thread that began the call, not on
        /// a pool thread.
        /// </summary>
        private void OnDeleteDettaglioOrdineModuliOperationCompleted(object arg) {
            // With no subscriber the completion is discarded, along with any Error. A caller that
            // never attaches a handler gets no result and no sign of failure.
            if ((this.DeleteDettaglioOrdineModuliCompleted != null)) {
                // InvokeAsync hands this callback an InvokeCompletedEventArgs, so the cast holds.
                // On success Results carries the deserialized reply values; on failure Error holds
                // the exception instead, and Cancelled reports a cancelled call.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DeleteDettaglioOrdineModuliCompleted(this, new DeleteDettaglioOrdineModuliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sets the SOAPAction header and the namespaces of the wrapping request and response
        /// elements. With Literal use and Wrapped style, the body is one element named after the
        /// method, holding one child per parameter named after that parameter. Renaming
        /// codiceModulo in C# would rename the XML element sent to the service.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/DeleteDettaglioOrdineModulo", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeleteDettaglioOrdineModulo(string pw, int codiceOrdine, int codiceModulo) {
            // Blocks until the HTTP reply arrives or the client's Timeout elapses. A SOAP fault
            // from the service surfaces as SoapException and a transport failure as WebException,
            // both thrown straight to the caller.
            object[] results = this.Invoke("DeleteDettaglioOrdineModulo", new object[] {
                        pw,
                        codiceOrdine,
                        codiceModulo});
            // results[0] is the deserialized return element. The serializer builds it as the
            // declared int, so the unboxing cast matches. For example, a reply whose result
            // element reads 1 makes this method return 1.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Shorthand that supplies a null userState. The completed event then reports null as
        /// UserState, so replies to several such calls made at once cannot be told apart by state.
        /// </summary>
        public void DeleteDettaglioOrdineModuloAsync(string pw, int codiceOrdine, int codiceModulo) {
            this.DeleteDettaglioOrdineModuloAsync(pw, codiceOrdine, codiceModulo, null);
        }
        
        /// <summary>
        /// Full async form. The callback field and operation string it uses belong to
        /// DeleteDettaglioOrdineModulo, the blocking method above, not to the similarly named
        /// DeleteDettaglioOrdineModuli group.
        /// </summary>
        public void DeleteDettaglioOrdineModuloAsync(string pw, int codiceOrdine, int codiceModulo, object userState) {
            if ((this.DeleteDettaglioOrdineModuloOperationCompleted == null)) {
                this.DeleteDettaglioOrdineModuloOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteDettaglioOrdineModuloOperationCompleted);
            }
            // The string names the blocking method above, so this request reuses that method's
            // SOAP attribute and its parameter names codiceOrdine and codiceModulo for the XML
            // elements.
            this.InvokeAsync("DeleteDettaglioOrdineModulo", new object[] {
                        pw,
                        codiceOrdine,
                        codiceModulo}, this.DeleteDettaglioOrdineModuloOperationCompleted, userState);
        }
        
        /// <summary>
        /// Builds a DeleteDettaglioOrdineModuloCompletedEventArgs from the four fields of the raw
        /// completion data, so handlers receive the typed wrapper rather than an untyped object
        /// array.
        /// </summary>
        private void OnDeleteDettaglioOrdineModuloOperationCompleted(object arg) {
            if ((this.DeleteDettaglioOrdineModuloCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DeleteDettaglioOrdineModuloCompleted(this, new DeleteDettaglioOrdineModuloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The wrapped request for this call carries four child elements, named pw, articoloID,
        /// clienteID and ordineID, in that order, inside an element named IsArticoloOrdinabile.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/IsArticoloOrdinabile", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsArticoloOrdinabile(string pw, int articoloID, int clienteID, int ordineID) {
            // Array positions must line up with the parameter list, because Invoke serializes
            // value i under the name of parameter i. Swapping clienteID and ordineID here would
            // compile cleanly yet send each value under the other's element name.
            object[] results = this.Invoke("IsArticoloOrdinabile", new object[] {
                        pw,
                        articoloID,
                        clienteID,
                        ordineID});
            // Unboxes the reply to bool. XML boolean text of true or 1 becomes true, and false or
            // 0 becomes false.
            return ((bool)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState. It returns before the service replies, so any result is
        /// available only through IsArticoloOrdinabileCompleted.
        /// </summary>
        public void IsArticoloOrdinabileAsync(string pw, int articoloID, int clienteID, int ordineID) {
            this.IsArticoloOrdinabileAsync(pw, articoloID, clienteID, ordineID, null);
        }
        
        /// <summary>
        /// The four IDs are copied into the request array now, so changing the caller's variables
        /// after this returns does not alter the values sent.
        /// </summary>
        public void IsArticoloOrdinabileAsync(string pw, int articoloID, int clienteID, int ordineID, object userState) {
            if ((this.IsArticoloOrdinabileOperationCompleted == null)) {
                this.IsArticoloOrdinabileOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsArticoloOrdinabileOperationCompleted);
            }
            // Operation name and argument order match the blocking IsArticoloOrdinabile, so both
            // paths send identical requests.
            this.InvokeAsync("IsArticoloOrdinabile", new object[] {
                        pw,
                        articoloID,
                        clienteID,
                        ordineID}, this.IsArticoloOrdinabileOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises IsArticoloOrdinabileCompleted with typed args. Whatever the handler does with
        /// Error or Results happens in the captured synchronization context.
        /// </summary>
        private void OnIsArticoloOrdinabileOperationCompleted(object arg) {
            if ((this.IsArticoloOrdinabileCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsArticoloOrdinabileCompleted(this, new IsArticoloOrdinabileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// quantità contains an accented letter, and with Wrapped style that spelling becomes the
        /// XML element name as written. The service must expect the same characters.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/UpdateArticoloOrdine", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int UpdateArticoloOrdine(string pw, int idOrdine, int idArticolo, int quantità, decimal prezzo, double sconto) {
            // prezzo is decimal and sconto is double. prezzo keeps its exact digits and scale on
            // the wire, while sconto is written as floating-point text: 19.90m goes out as 19.90,
            // and 0.1 as 0.1.
            object[] results = this.Invoke("UpdateArticoloOrdine", new object[] {
                        pw,
                        idOrdine,
                        idArticolo,
                        quantità,
                        prezzo,
                        sconto});
            // Unboxes the int result element. The caller alone interprets what the returned number
            // means; nothing here checks it.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Six-argument form that adds a null userState and defers to the seven-argument overload
        /// below.
        /// </summary>
        public void UpdateArticoloOrdineAsync(string pw, int idOrdine, int idArticolo, int quantità, decimal prezzo, double sconto) {
            this.UpdateArticoloOrdineAsync(pw, idOrdine, idArticolo, quantità, prezzo, sconto, null);
        }
        
        /// <summary>
        /// All six values, including the decimal and double, are boxed into the array in signature
        /// order. The completion comes back through the cached
        /// UpdateArticoloOrdineOperationCompleted delegate.
        /// </summary>
        public void UpdateArticoloOrdineAsync(string pw, int idOrdine, int idArticolo, int quantità, decimal prezzo, double sconto, object userState) {
            if ((this.UpdateArticoloOrdineOperationCompleted == null)) {
                this.UpdateArticoloOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateArticoloOrdineOperationCompleted);
            }
            // Uses the same operation name as the blocking UpdateArticoloOrdine, so prezzo and
            // sconto are serialized exactly as in the synchronous path.
            this.InvokeAsync("UpdateArticoloOrdine", new object[] {
                        pw,
                        idOrdine,
                        idArticolo,
                        quantità,
                        prezzo,
                        sconto}, this.UpdateArticoloOrdineOperationCompleted, userState);
        }
        
        /// <summary>
        /// Wraps the raw completion data in UpdateArticoloOrdineCompletedEventArgs before raising
        /// the event, and does nothing when no handler is attached.
        /// </summary>
        private void OnUpdateArticoloOrdineOperationCompleted(object arg) {
            if ((this.UpdateArticoloOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateArticoloOrdineCompleted(this, new UpdateArticoloOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// A distinct operation from UpdateArticoloOrdine, with its own SOAPAction and only four
        /// values; prezzo and sconto are never sent. Its distinct method name also gives it its own
        /// lookup key for Invoke and InvokeAsync.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/UpdateArticoloOrdine2", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int UpdateArticoloOrdine2(string pw, int idOrdine, int idArticolo, int quantità) {
            // Four values in signature order: pw, idOrdine, idArticolo, quantità. The last again
            // becomes an element whose name contains the accented letter.
            object[] results = this.Invoke("UpdateArticoloOrdine2", new object[] {
                        pw,
                        idOrdine,
                        idArticolo,
                        quantità});
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Null-state shorthand for the overload below. Results are reported only through
        /// UpdateArticoloOrdine2Completed.
        /// </summary>
        public void UpdateArticoloOrdine2Async(string pw, int idOrdine, int idArticolo, int quantità) {
            this.UpdateArticoloOrdine2Async(pw, idOrdine, idArticolo, quantità, null);
        }
        
        public void UpdateArticoloOrdine2Async(string pw, int idOrdine, int idArticolo, int quantità, object userState) {
            if ((this.UpdateArticoloOrdine2OperationCompleted == null)) {
                this.UpdateArticoloOrdine2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateArticoloOrdine2OperationCompleted);
            }
            // The operation string must remain UpdateArticoloOrdine2. Dropping the 2 would make
            // InvokeAsync use the six-parameter method's signature with only four values.
            this.InvokeAsync("UpdateArticoloOrdine2", new object[] {
                        pw,
                        idOrdine,
                        idArticolo,
                        quantità}, this.UpdateArticoloOrdine2OperationCompleted, userState);
        }
        
        private void OnUpdateArticoloOrdine2OperationCompleted(object arg) {
            if ((this.UpdateArticoloOrdine2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateArticoloOrdine2Completed(this, new UpdateArticoloOrdine2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Wrapped request named IsArticoloPresente carrying idOrdine and idArticolo after pw. The
        /// response namespace must match for the reply element to deserialize.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/IsArticoloPresente", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsArticoloPresente(string pw, int idOrdine, int idArticolo) {
            object[] results = this.Invoke("IsArticoloPresente", new object[] {
                        pw,
                        idOrdine,
                        idArticolo});
            // Unboxes the bool reply element. Exceptions during the call propagate before this
            // line, so reaching it means a reply was parsed.
            return ((bool)(results[0]));
        }
        
        public void IsArticoloPresenteAsync(string pw, int idOrdine, int idArticolo) {
            this.IsArticoloPresenteAsync(pw, idOrdine, idArticolo, null);
        }
        
        /// <summary>
        /// Same lazy-callback pattern. The field is per client instance, so separate DormeToService
        /// objects each build their own delegate.
        /// </summary>
        public void IsArticoloPresenteAsync(string pw, int idOrdine, int idArticolo, object userState) {
            if ((this.IsArticoloPresenteOperationCompleted == null)) {
                this.IsArticoloPresenteOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsArticoloPresenteOperationCompleted);
            }
            this.InvokeAsync("IsArticoloPresente", new object[] {
                        pw,
                        idOrdine,
                        idArticolo}, this.IsArticoloPresenteOperationCompleted, userState);
        }
        
        private void OnIsArticoloPresenteOperationCompleted(object arg) {
            if ((this.IsArticoloPresenteCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsArticoloPresenteCompleted(this, new IsArticoloPresenteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The operation name contains à in the SOAP action, the method name and the strings passed
        /// to Invoke and InvokeAsync. All of these must stay identical, character for character.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/QuantitàOrdinata", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int QuantitàOrdinata(string pw, int idOrdine, int idArticolo) {
            // The string must be spelled exactly like the method name, with the accented letter,
            // or the lookup by name fails.
            object[] results = this.Invoke("QuantitàOrdinata", new object[] {
                        pw,
                        idOrdine,
                        idArticolo});
            // Unboxes the int result. For example, a result element reading 5 returns 5.
            return ((int)(results[0]));
        }
        
        public void QuantitàOrdinataAsync(string pw, int idOrdine, int idArticolo) {
            this.QuantitàOrdinataAsync(pw, idOrdine, idArticolo, null);
        }
        
        public void QuantitàOrdinataAsync(string pw, int idOrdine, int idArticolo, object userState) {
            if ((this.QuantitàOrdinataOperationCompleted == null)) {
                this.QuantitàOrdinataOperationCompleted = new System.Threading.SendOrPostCallback(this.OnQuantitàOrdinataOperationCompleted);
            }
            // The same accented name is used for the async lookup, and it must match the method
            // name exactly for the request to be built.
            this.InvokeAsync("QuantitàOrdinata", new object[] {
                        pw,
                        idOrdine,
                        idArticolo}, this.QuantitàOrdinataOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises QuantitàOrdinataCompleted with typed args built from the raw completion data.
        /// </summary>
        private void OnQuantitàOrdinataOperationCompleted(object arg) {
            if ((this.QuantitàOrdinataCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.QuantitàOrdinataCompleted(this, new QuantitàOrdinataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Only pw and ordineID are sent, wrapped in an AggiornaOrdine element. The bool reply is
        /// the only information returned.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/AggiornaOrdine", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool AggiornaOrdine(string pw, int ordineID) {
            object[] results = this.Invoke("AggiornaOrdine", new object[] {
                        pw,
                        ordineID});
            // Unboxes the bool result. A SOAP fault never reaches here, because Invoke throws
            // first.
            return ((bool)(results[0]));
        }
        
        public void AggiornaOrdineAsync(string pw, int ordineID) {
            this.AggiornaOrdineAsync(pw, ordineID, null);
        }
        
        public void AggiornaOrdineAsync(string pw, int ordineID, object userState) {
            if ((this.AggiornaOrdineOperationCompleted == null)) {
                this.AggiornaOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAggiornaOrdineOperationCompleted);
            }
            this.InvokeAsync("AggiornaOrdine", new object[] {
                        pw,
                        ordineID}, this.AggiornaOrdineOperationCompleted, userState);
        }
        
        private void OnAggiornaOrdineOperationCompleted(object arg) {
            if ((this.AggiornaOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AggiornaOrdineCompleted(this, new AggiornaOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// importoSconto is decimal, so a value such as 15.00m is sent as 15.00 with its scale
        /// kept, not rounded through floating point.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/ImpostaScontoArticoliMultipli", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool ImpostaScontoArticoliMultipli(string pw, int ordineID, decimal importoSconto) {
            // Three values in signature order: pw, ordineID, importoSconto. Reordering them would
            // send each value under another parameter's element name.
            object[] results = this.Invoke("ImpostaScontoArticoliMultipli", new object[] {
                        pw,
                        ordineID,
                        importoSconto});
            return ((bool)(results[0]));
        }
        
        public void ImpostaScontoArticoliMultipliAsync(string pw, int ordineID, decimal importoSconto) {
            this.ImpostaScontoArticoliMultipliAsync(pw, ordineID, importoSconto, null);
        }
        
        public void ImpostaScontoArticoliMultipliAsync(string pw, int ordineID, decimal importoSconto, object userState) {
            if ((this.ImpostaScontoArticoliMultipliOperationCompleted == null)) {
                this.ImpostaScontoArticoliMultipliOperationCompleted = new System.Threading.SendOrPostCallback(this.OnImpostaScontoArticoliMultipliOperationCompleted);
            }
            this.InvokeAsync("ImpostaScontoArticoliMultipli", new object[] {
                        pw,
                        ordineID,
                        importoSconto}, this.ImpostaScontoArticoliMultipliOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises ImpostaScontoArticoliMultipliCompleted only when subscribed. The bool reply is
        /// reachable there through the typed args.
        /// </summary>
        private void OnImpostaScontoArticoliMultipliOperationCompleted(object arg) {
            if ((this.ImpostaScontoArticoliMultipliCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ImpostaScontoArticoliMultipliCompleted(this, new ImpostaScontoArticoliMultipliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Removes by ordineID and articoloID. Note this parameter order, which is the reverse of
        /// the idOrdine, idArticolo order used by IsArticoloPresente; values follow each method's
        /// own signature.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/DeleteArticoloOrdine", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeleteArticoloOrdine(string pw, int ordineID, int articoloID) {
            object[] results = this.Invoke("DeleteArticoloOrdine", new object[] {
                        pw,
                        ordineID,
                        articoloID});
            // Unboxes the int result element returned by the service.
            return ((int)(results[0]));
        }
        
        public void DeleteArticoloOrdineAsync(string pw, int ordineID, int articoloID) {
            this.DeleteArticoloOrdineAsync(pw, ordineID, articoloID, null);
        }
        
        public void DeleteArticoloOrdineAsync(string pw, int ordineID, int articoloID, object userState) {
            if ((this.DeleteArticoloOrdineOperationCompleted == null)) {
                this.DeleteArticoloOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteArticoloOrdineOperationCompleted);
            }
            this.InvokeAsync("DeleteArticoloOrdine", new object[] {
                        pw,
                        ordineID,
                        articoloID}, this.DeleteArticoloOrdineOperationCompleted, userState);
        }
        
        private void OnDeleteArticoloOrdineOperationCompleted(object arg) {
            if ((this.DeleteArticoloOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DeleteArticoloOrdineCompleted(this, new DeleteArticoloOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends only the order identifier and returns the service's int result. No article list is
        /// passed; the service decides what is affected.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/DeleteAllArticoliOrdine", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeleteAllArticoliOrdine(string pw, int ordineID) {
            object[] results = this.Invoke("DeleteAllArticoliOrdine", new object[] {
                        pw,
                        ordineID});
            return ((int)(results[0]));
        }
        
        public void DeleteAllArticoliOrdineAsync(string pw, int ordineID) {
            this.DeleteAllArticoliOrdineAsync(pw, ordineID, null);
        }
        
        /// <summary>
        /// Same async pattern: the delegate is cached on first use and userState is echoed back to
        /// the handler.
        /// </summary>
        public void DeleteAllArticoliOrdineAsync(string pw, int ordineID, object userState) {
            if ((this.DeleteAllArticoliOrdineOperationCompleted == null)) {
                this.DeleteAllArticoliOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteAllArticoliOrdineOperationCompleted);
            }
            this.InvokeAsync("DeleteAllArticoliOrdine", new object[] {
                        pw,
                        ordineID}, this.DeleteAllArticoliOrdineOperationCompleted, userState);
        }
        
        private void OnDeleteAllArticoliOrdineOperationCompleted(object arg) {
            if ((this.DeleteAllArticoliOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DeleteAllArticoliOrdineCompleted(this, new DeleteAllArticoliOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Returns a decimal computed by the service; this client performs no arithmetic of its
        /// own.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/ImportoTotaleArticoliOrdine", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public decimal ImportoTotaleArticoliOrdine(string pw, int ordineID) {
            object[] results = this.Invoke("ImportoTotaleArticoliOrdine", new object[] {
                        pw,
                        ordineID});
            // Unboxes to decimal. A reply element such as 125.50 becomes 125.50m, keeping its two
            // decimal places.
            return ((decimal)(results[0]));
        }
        
        public void ImportoTotaleArticoliOrdineAsync(string pw, int ordineID) {
            this.ImportoTotaleArticoliOrdineAsync(pw, ordineID, null);
        }
        
        public void ImportoTotaleArticoliOrdineAsync(string pw, int ordineID, object userState) {
            if ((this.ImportoTotaleArticoliOrdineOperationCompleted == null)) {
                this.ImportoTotaleArticoliOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnImportoTotaleArticoliOrdineOperationCompleted);
            }
            this.InvokeAsync("ImportoTotaleArticoliOrdine", new object[] {
                        pw,
                        ordineID}, this.ImportoTotaleArticoliOrdineOperationCompleted, userState);
        }
        
        private void OnImportoTotaleArticoliOrdineOperationCompleted(object arg) {
            if ((this.ImportoTotaleArticoliOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ImportoTotaleArticoliOrdineCompleted(this, new ImportoTotaleArticoliOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The parameter is spelled ordineId here, unlike ordineID elsewhere in this class. Since
        /// the element name follows the parameter, the request carries ordineId, and that casing is
        /// what the service receives.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/SpedizioneRichiesta", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool SpedizioneRichiesta(string pw, int ordineId) {
            object[] results = this.Invoke("SpedizioneRichiesta", new object[] {
                        pw,
                        ordineId});
            // Unboxes the bool result. Callers get no other detail about the order from this call.
            return ((bool)(results[0]));
        }
        
        public void SpedizioneRichiestaAsync(string pw, int ordineId) {
            this.SpedizioneRichiestaAsync(pw, ordineId, null);
        }
        
        public void SpedizioneRichiestaAsync(string pw, int ordineId, object userState) {
            if ((this.SpedizioneRichiestaOperationCompleted == null)) {
                this.SpedizioneRichiestaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSpedizioneRichiestaOperationCompleted);
            }
            this.InvokeAsync("SpedizioneRichiesta", new object[] {
                        pw,
                        ordineId}, this.SpedizioneRichiestaOperationCompleted, userState);
        }
        
        private void OnSpedizioneRichiestaOperationCompleted(object arg) {
            if ((this.SpedizioneRichiestaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SpedizioneRichiestaCompleted(this, new SpedizioneRichiestaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The parameter is named codice, so the request element is codice. The reply is a whole
        /// table rather than a scalar.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/GetRiepilogoOrdine", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetRiepilogoOrdine(string pw, int codice) {
            object[] results = this.Invoke("GetRiepilogoOrdine", new object[] {
                        pw,
                        codice});
            // The result element is deserialized into a new DataTable, schema included. If the
            // reply has no result, results[0] is null and the reference cast returns null without
            // error, so callers should check for null.
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetRiepilogoOrdineAsync(string pw, int codice) {
            this.GetRiepilogoOrdineAsync(pw, codice, null);
        }
        
        public void GetRiepilogoOrdineAsync(string pw, int codice, object userState) {
            if ((this.GetRiepilogoOrdineOperationCompleted == null)) {
                this.GetRiepilogoOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetRiepilogoOrdineOperationCompleted);
            }
            this.InvokeAsync("GetRiepilogoOrdine", new object[] {
                        pw,
                        codice}, this.GetRiepilogoOrdineOperationCompleted, userState);
        }
        
        /// <summary>
        /// The typed args built here carry the DataTable only when the call succeeded. On failure
        /// Error is set instead.
        /// </summary>
        private void OnGetRiepilogoOrdineOperationCompleted(object arg) {
            if ((this.GetRiepilogoOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetRiepilogoOrdineCompleted(this, new GetRiepilogoOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends pw and idCliente and returns the service's bool answer for that identifier.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/IndirizzoDefinito", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IndirizzoDefinito(string pw, int idCliente) {
            object[] results = this.Invoke("IndirizzoDefinito", new object[] {
                        pw,
                        idCliente});
            return ((bool)(results[0]));
        }
        
        public void IndirizzoDefinitoAsync(string pw, int idCliente) {
            this.IndirizzoDefinitoAsync(pw, idCliente, null);
        }
        
        public void IndirizzoDefinitoAsync(string pw, int idCliente, object userState) {
            if ((this.IndirizzoDefinitoOperationCompleted == null)) {
                this.IndirizzoDefinitoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIndirizzoDefinitoOperationCompleted);
            }
            this.InvokeAsync("IndirizzoDefinito", new object[] {
                        pw,
                        idCliente}, this.IndirizzoDefinitoOperationCompleted, userState);
        }
        
        private void OnIndirizzoDefinitoOperationCompleted(object arg) {
            if ((this.IndirizzoDefinitoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IndirizzoDefinitoCompleted(this, new IndirizzoDefinitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends five values, including lang of type TipoLingua, which is serialized by its own XML
        /// mapping, and the bool inviaEmail. indirizzoEmail is a single string here.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/AddPreventivo", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddPreventivo(string pw, int codicePrev, TipoLingua lang, bool inviaEmail, string indirizzoEmail) {
            // Order must match the signature: pw, codicePrev, lang, inviaEmail, indirizzoEmail.
            // Each is written under its parameter's name.
            object[] results = this.Invoke("AddPreventivo", new object[] {
                        pw,
                        codicePrev,
                        lang,
                        inviaEmail,
                        indirizzoEmail});
            // Unboxes the int result produced by the service.
            return ((int)(results[0]));
        }
        
        public void AddPreventivoAsync(string pw, int codicePrev, TipoLingua lang, bool inviaEmail, string indirizzoEmail) {
            this.AddPreventivoAsync(pw, codicePrev, lang, inviaEmail, indirizzoEmail, null);
        }
        
        public void AddPreventivoAsync(string pw, int codicePrev, TipoLingua lang, bool inviaEmail, string indirizzoEmail, object userState) {
            if ((this.AddPreventivoOperationCompleted == null)) {
                this.AddPreventivoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddPreventivoOperationCompleted);
            }
            // Same five values in the same order as the blocking AddPreventivo, so the async and
            // blocking paths send identical requests.
            this.InvokeAsync("AddPreventivo", new object[] {
                        pw,
                        codicePrev,
                        lang,
                        inviaEmail,
                        indirizzoEmail}, this.AddPreventivoOperationCompleted, userState);
        }
        
        private void OnAddPreventivoOperationCompleted(object arg) {
            if ((this.AddPreventivoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddPreventivoCompleted(this, new AddPreventivoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Separate operation from AddPreventivo, taking only pw and id. The element sent for the
        /// second value is named id.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/AddPreventivo2", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddPreventivo2(string pw, int id) {
            object[] results = this.Invoke("AddPreventivo2", new object[] {
                        pw,
                        id});
            // Unboxes the int reply element.
            return ((int)(results[0]));
        }
        
        public void AddPreventivo2Async(string pw, int id) {
            this.AddPreventivo2Async(pw, id, null);
        }
        
        public void AddPreventivo2Async(string pw, int id, object userState) {
            if ((this.AddPreventivo2OperationCompleted == null)) {
                this.AddPreventivo2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddPreventivo2OperationCompleted);
            }
            this.InvokeAsync("AddPreventivo2", new object[] {
                        pw,
                        id}, this.AddPreventivo2OperationCompleted, userState);
        }
        
        private void OnAddPreventivo2OperationCompleted(object arg) {
            if ((this.AddPreventivo2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddPreventivo2Completed(this, new AddPreventivo2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends codiceOrdine with pw and unboxes a bool reply. Like every blocking call here, it
        /// holds the calling thread until the reply or the timeout.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/IsOrdineFatturato", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsOrdineFatturato(string pw, int codiceOrdine) {
            object[] results = this.Invoke("IsOrdineFatturato", new object[] {
                        pw,
                        codiceOrdine});
            return ((bool)(results[0]));
        }
        
        public void IsOrdineFatturatoAsync(string pw, int codiceOrdine) {
            this.IsOrdineFatturatoAsync(pw, codiceOrdine, null);
        }
        
        public void IsOrdineFatturatoAsync(string pw, int codiceOrdine, object userState) {
            if ((this.IsOrdineFatturatoOperationCompleted == null)) {
                this.IsOrdineFatturatoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsOrdineFatturatoOperationCompleted);
            }
            this.InvokeAsync("IsOrdineFatturato", new object[] {
                        pw,
                        codiceOrdine}, this.IsOrdineFatturatoOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises IsOrdineFatturatoCompleted with the typed wrapper when subscribed.
        /// </summary>
        private void OnIsOrdineFatturatoOperationCompleted(object arg) {
            if ((this.IsOrdineFatturatoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsOrdineFatturatoCompleted(this, new IsOrdineFatturatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// indirizzoEmail is a string array here, unlike AddPreventivo's single string. It is
        /// serialized as one wrapper element holding a child per entry, in array order.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/AddFattura", RequestNamespace="http://www.vendor.example/", ResponseNamespace="http://www.vendor.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddFattura(string pw, int codiceOrdine, TipoLingua lang, bool inviaEmail, string[] indirizzoEmail) {
            // The array reference is placed in the request as-is, and its entries are serialized
            // during the call.
            object[] results = this.Invoke("AddFattura", new object[] {
                        pw,
                        codiceOrdine,
                        lang,
                        inviaEmail,
                        indirizzoEmail});
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards to the six-argument overload with a null userState. It returns before the
        /// service replies, so there is no int result to read here.
        /// </summary>
        public void AddFatturaAsync(string pw, int codiceOrdine, TipoLingua lang, bool inviaEmail, string[] indirizzoEmail) {
            this.AddFatturaAsync(pw, codiceOrdine, lang, inviaEmail, indirizzoEmail, null);
        }
    }
    
}
