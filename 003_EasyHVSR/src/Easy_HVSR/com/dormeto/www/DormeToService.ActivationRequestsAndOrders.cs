/*
 * Typed client calls to a remote SOAP service, covering activation requests, activation status,
 * setting a software version, hardware keys, and creating and editing orders and their articles.
 * Most operations come as a blocking method plus two async overloads. The blocking method packs
 * its arguments into an object array in parameter order, calls Invoke, and casts the first element
 * of the returned array to its result type. The async overload with userState sends the same array
 * through InvokeAsync with a lazily created SendOrPostCallback field, and a private handler turns
 * the finished call into the operation's Completed event. Endpoint URL, credentials and timeouts
 * set on the base class apply to every call made through the same instance.
 */
#pragma warning disable 1591

namespace Easy_HVSR.com.dormeto.www {
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System;
    using System.Xml.Serialization;
    using System.Data;
    
    public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        /// <summary>
        /// Completion handler for the SbloccaPC operation, which returns nothing. InvokeAsync
        /// passes it an InvokeCompletedEventArgs boxed as object. It re-raises only the error,
        /// cancellation flag and caller state, because there is no result to carry.
        /// </summary>
        private void OnSbloccaPCOperationCompleted(object arg) {
            // With no subscriber the outcome is dropped, including any error, so a caller of an
            // async SbloccaPC overload that never subscribes gets no sign of failure.
            if ((this.SbloccaPCCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The event is raised through the SendOrPostCallback that InvokeAsync posts to the
                // synchronization context captured when the call started. In a UI application,
                // handlers therefore run on the thread that began the call.
                this.SbloccaPCCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The attribute sets the wire format for this call: document style, literal use, wrapped
        /// parameters. The request is one element named after the operation in the given namespace,
        /// with one child element per parameter, named after the C# parameter. Renaming a parameter
        /// here changes the XML element the server receives.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/ImpostaUltimaVersione", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void ImpostaUltimaVersione(string pw, int clienteID, int swId, int swVersion) {
            // Invoke finds this method's SOAP metadata by the name string, so the string must
            // match the method name exactly. The array order must follow the parameter list,
            // because serialization pairs values to parameters by position. Swapping clienteID and
            // swId would compile but send each value under the other element. The call blocks
            // until the response arrives and throws on a SOAP fault or transport error.
            this.Invoke("ImpostaUltimaVersione", new object[] {
                        pw,
                        clienteID,
                        swId,
                        swVersion});
        }

        /// <summary>
        /// Convenience overload with a null userState, for callers that do not need to tell
        /// overlapping completions of this operation apart.
        /// </summary>
        public void ImpostaUltimaVersioneAsync(string pw, int clienteID, int swId, int swVersion) {
            this.ImpostaUltimaVersioneAsync(pw, clienteID, swId, swVersion, null);
        }
        
        /// <summary>
        /// Starts the call without blocking and returns at once. The outcome is reported only
        /// through the ImpostaUltimaVersioneCompleted event. userState comes back unchanged in the
        /// event arguments, so several concurrent requests can be matched to their results.
        /// </summary>
        public void ImpostaUltimaVersioneAsync(string pw, int clienteID, int swId, int swVersion, object userState) {
            // The delegate is built on the first async call and kept in the field, so later calls
            // reuse one SendOrPostCallback instead of allocating a new one each time.
            if ((this.ImpostaUltimaVersioneOperationCompleted == null)) {
                this.ImpostaUltimaVersioneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnImpostaUltimaVersioneOperationCompleted);
            }
            // Same argument array and order as the blocking version. The callback field is passed
            // so the base class can call OnImpostaUltimaVersioneOperationCompleted when the
            // response or an error arrives.
            this.InvokeAsync("ImpostaUltimaVersione", new object[] {
                        pw,
                        clienteID,
                        swId,
                        swVersion}, this.ImpostaUltimaVersioneOperationCompleted, userState);
        }
        
        /// <summary>
        /// Maps the base class's completion object onto the public event. A void operation carries
        /// no result, so plain AsyncCompletedEventArgs is enough here.
        /// </summary>
        private void OnImpostaUltimaVersioneOperationCompleted(object arg) {
            if ((this.ImpostaUltimaVersioneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // When the server faulted, invokeArgs.Error is set, and subscribers must check it,
                // since no exception reaches the code that started the call.
                this.ImpostaUltimaVersioneCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The activation request is exchanged as raw bytes in both directions. The base64Binary
        /// data type makes the serializer write the array as base64 text in the request and decode
        /// the response element the same way.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/RichiestaAttivazione", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")]
        public byte[] RichiestaAttivazione([System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] b) {
            // The single argument is the byte array. The serializer's handling of a null array is
            // not controlled in this method.
            object[] results = this.Invoke("RichiestaAttivazione", new object[] {
                        b});
            // results[0] holds the decoded response bytes. The cast expects the serializer to have
            // produced a byte array for the return element.
            return ((byte[])(results[0]));
        }
        
        public void RichiestaAttivazioneAsync(byte[] b) {
            this.RichiestaAttivazioneAsync(b, null);
        }
        
        /// <summary>
        /// Async version of the activation exchange. The decoded bytes reach subscribers through
        /// RichiestaAttivazioneCompletedEventArgs, not a return value.
        /// </summary>
        public void RichiestaAttivazioneAsync(byte[] b, object userState) {
            if ((this.RichiestaAttivazioneOperationCompleted == null)) {
                this.RichiestaAttivazioneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnRichiestaAttivazioneOperationCompleted);
            }
            this.InvokeAsync("RichiestaAttivazione", new object[] {
                        b}, this.RichiestaAttivazioneOperationCompleted, userState);
        }
        
        /// <summary>
        /// Unlike the void operations, this handler passes invokeArgs.Results along, so the event
        /// arguments can expose the returned byte array.
        /// </summary>
        private void OnRichiestaAttivazioneOperationCompleted(object arg) {
            if ((this.RichiestaAttivazioneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The whole Results array is handed over, not just element zero, and the
                // event-args type decides how the result is read from it.
                this.RichiestaAttivazioneCompleted(this, new RichiestaAttivazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends one string to the server and returns nothing. The string travels as an ordinary
        /// text element named path. Nothing is read or opened locally by this method.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/TestRichiestaAttivazione", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void TestRichiestaAttivazione(string path) {
            // Blocks until the server answers, and any SOAP fault surfaces as an exception from
            // Invoke.
            this.Invoke("TestRichiestaAttivazione", new object[] {
                        path});
        }
        
        public void TestRichiestaAttivazioneAsync(string path) {
            this.TestRichiestaAttivazioneAsync(path, null);
        }
        
        /// <summary>
        /// Fire-and-forget form of TestRichiestaAttivazione. A failure is visible only to
        /// subscribers of TestRichiestaAttivazioneCompleted, through the Error property.
        /// </summary>
        public void TestRichiestaAttivazioneAsync(string path, object userState) {
            if ((this.TestRichiestaAttivazioneOperationCompleted == null)) {
                this.TestRichiestaAttivazioneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTestRichiestaAttivazioneOperationCompleted);
            }
            this.InvokeAsync("TestRichiestaAttivazione", new object[] {
                        path}, this.TestRichiestaAttivazioneOperationCompleted, userState);
        }
        
        /// <summary>
        /// Void operation, so only the error, cancellation flag and user state are forwarded.
        /// </summary>
        private void OnTestRichiestaAttivazioneOperationCompleted(object arg) {
            if ((this.TestRichiestaAttivazioneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TestRichiestaAttivazioneCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends the byte array as base64 and maps the response onto a StatoAttivazione object. The
        /// serializer fills it from the response element according to that type's own serialization
        /// attributes.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/GetStatoAttivazione", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public StatoAttivazione GetStatoAttivazione([System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] b) {
            object[] results = this.Invoke("GetStatoAttivazione", new object[] {
                        b});
            // The cast succeeds only if the deserialized first result is a StatoAttivazione or
            // derives from it.
            return ((StatoAttivazione)(results[0]));
        }
        
        public void GetStatoAttivazioneAsync(byte[] b) {
            this.GetStatoAttivazioneAsync(b, null);
        }
        
        /// <summary>
        /// Async status query. The StatoAttivazione arrives through
        /// GetStatoAttivazioneCompletedEventArgs built from the raw Results array.
        /// </summary>
        public void GetStatoAttivazioneAsync(byte[] b, object userState) {
            if ((this.GetStatoAttivazioneOperationCompleted == null)) {
                this.GetStatoAttivazioneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetStatoAttivazioneOperationCompleted);
            }
            this.InvokeAsync("GetStatoAttivazione", new object[] {
                        b}, this.GetStatoAttivazioneOperationCompleted, userState);
        }
        
        private void OnGetStatoAttivazioneOperationCompleted(object arg) {
            if ((this.GetStatoAttivazioneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results is forwarded untouched. When Error is set, the Results content cannot be
                // relied on.
                this.GetStatoAttivazioneCompleted(this, new GetStatoAttivazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Returns a DataTable. The serializer rebuilds it, schema included, from the XML in the
        /// response, so the columns and their types are the ones the server sends, not ones fixed
        /// in this code.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/GetHardKeys", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetHardKeys(string pw, int clienteID) {
            object[] results = this.Invoke("GetHardKeys", new object[] {
                        pw,
                        clienteID});
            // The cast expects the first result to be a DataTable. A different response shape
            // fails here with an invalid cast, not later.
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetHardKeysAsync(string pw, int clienteID) {
            this.GetHardKeysAsync(pw, clienteID, null);
        }
        
        /// <summary>
        /// Async form of GetHardKeys. The table is delivered through GetHardKeysCompletedEventArgs.
        /// </summary>
        public void GetHardKeysAsync(string pw, int clienteID, object userState) {
            if ((this.GetHardKeysOperationCompleted == null)) {
                this.GetHardKeysOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetHardKeysOperationCompleted);
            }
            this.InvokeAsync("GetHardKeys", new object[] {
                        pw,
                        clienteID}, this.GetHardKeysOperationCompleted, userState);
        }
        
        /// <summary>
        /// Like every handler in this class, it does nothing when nobody has subscribed to the
        /// matching Completed event.
        /// </summary>
        private void OnGetHardKeysOperationCompleted(object arg) {
            if ((this.GetHardKeysCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetHardKeysCompleted(this, new GetHardKeysCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends the same two arguments as GetHardKeys, but to a different action, and returns a
        /// plain integer. The serializer converts the integer response element to int.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/DeleteOrdiniApertiCliente", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeleteOrdiniApertiCliente(string pw, int clienteID) {
            object[] results = this.Invoke("DeleteOrdiniApertiCliente", new object[] {
                        pw,
                        clienteID});
            // Unboxes the first result. It expects a boxed int, which the serializer yields for
            // this return type.
            return ((int)(results[0]));
        }
        
        public void DeleteOrdiniApertiClienteAsync(string pw, int clienteID) {
            this.DeleteOrdiniApertiClienteAsync(pw, clienteID, null);
        }
        
        /// <summary>
        /// Async delete. The integer result is delivered through
        /// DeleteOrdiniApertiClienteCompletedEventArgs.
        /// </summary>
        public void DeleteOrdiniApertiClienteAsync(string pw, int clienteID, object userState) {
            if ((this.DeleteOrdiniApertiClienteOperationCompleted == null)) {
                this.DeleteOrdiniApertiClienteOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteOrdiniApertiClienteOperationCompleted);
            }
            this.InvokeAsync("DeleteOrdiniApertiCliente", new object[] {
                        pw,
                        clienteID}, this.DeleteOrdiniApertiClienteOperationCompleted, userState);
        }
        
        private void OnDeleteOrdiniApertiClienteOperationCompleted(object arg) {
            if ((this.DeleteOrdiniApertiClienteCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DeleteOrdiniApertiClienteCompleted(this, new DeleteOrdiniApertiClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Largest call in this class: fourteen values sent as sibling elements of one wrapped
        /// request, each named after its parameter. Money amounts are decimal and travel as
        /// xs:decimal, while aliquotaIVA and other doubles travel as xs:double, so the server's
        /// schema must agree with each C# type.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/UpdateOrdine", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int UpdateOrdine(string pw, int codiceOrdine, System.DateTime data, string promo, int spedizione, decimal speseSped, decimal altreSpese, double aliquotaIVA, bool preventivo, int modoPagamento, decimal spesePagam, int idIndirizzo, string descrAltreSpese, string note) {
            // The array must list all fourteen values in the exact order of the parameter list.
            // Inserting, removing or reordering a parameter means changing this array, the async
            // overloads and the method signature together.
            object[] results = this.Invoke("UpdateOrdine", new object[] {
                        pw,
                        codiceOrdine,
                        data,
                        promo,
                        spedizione,
                        speseSped,
                        altreSpese,
                        aliquotaIVA,
                        preventivo,
                        modoPagamento,
                        spesePagam,
                        idIndirizzo,
                        descrAltreSpese,
                        note});
            // The first result is unboxed as int.
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards all fourteen arguments unchanged and adds a null userState. Its argument order
        /// must stay identical to the overload it calls.
        /// </summary>
        public void UpdateOrdineAsync(string pw, int codiceOrdine, System.DateTime data, string promo, int spedizione, decimal speseSped, decimal altreSpese, double aliquotaIVA, bool preventivo, int modoPagamento, decimal spesePagam, int idIndirizzo, string descrAltreSpese, string note) {
            this.UpdateOrdineAsync(pw, codiceOrdine, data, promo, spedizione, speseSped, altreSpese, aliquotaIVA, preventivo, modoPagamento, spesePagam, idIndirizzo, descrAltreSpese, note, null);
        }
        
        /// <summary>
        /// Async update. It carries the same fourteen-value array as the blocking method, plus
        /// userState for matching the completion to the request.
        /// </summary>
        public void UpdateOrdineAsync(string pw, int codiceOrdine, System.DateTime data, string promo, int spedizione, decimal speseSped, decimal altreSpese, double aliquotaIVA, bool preventivo, int modoPagamento, decimal spesePagam, int idIndirizzo, string descrAltreSpese, string note, object userState) {
            if ((this.UpdateOrdineOperationCompleted == null)) {
                this.UpdateOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateOrdineOperationCompleted);
            }
            // Any change to the parameter order here without the same change in UpdateOrdine makes
            // the sync and async paths send different elements for the same arguments.
            this.InvokeAsync("UpdateOrdine", new object[] {
                        pw,
                        codiceOrdine,
                        data,
                        promo,
                        spedizione,
                        speseSped,
                        altreSpese,
                        aliquotaIVA,
                        preventivo,
                        modoPagamento,
                        spesePagam,
                        idIndirizzo,
                        descrAltreSpese,
                        note}, this.UpdateOrdineOperationCompleted, userState);
        }
        
        /// <summary>
        /// Builds UpdateOrdineCompletedEventArgs from the raw Results so subscribers can read the
        /// integer result.
        /// </summary>
        private void OnUpdateOrdineOperationCompleted(object arg) {
            if ((this.UpdateOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateOrdineCompleted(this, new UpdateOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Returns a boolean parsed from the response element. Only the password string and the
        /// order number are sent.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/TrasformaPreventivo", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool TrasformaPreventivo(string pw, int codiceOrdine) {
            object[] results = this.Invoke("TrasformaPreventivo", new object[] {
                        pw,
                        codiceOrdine});
            // Unboxes the first result as bool.
            return ((bool)(results[0]));
        }
        
        public void TrasformaPreventivoAsync(string pw, int codiceOrdine) {
            this.TrasformaPreventivoAsync(pw, codiceOrdine, null);
        }
        
        public void TrasformaPreventivoAsync(string pw, int codiceOrdine, object userState) {
            if ((this.TrasformaPreventivoOperationCompleted == null)) {
                this.TrasformaPreventivoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTrasformaPreventivoOperationCompleted);
            }
            this.InvokeAsync("TrasformaPreventivo", new object[] {
                        pw,
                        codiceOrdine}, this.TrasformaPreventivoOperationCompleted, userState);
        }
        
        private void OnTrasformaPreventivoOperationCompleted(object arg) {
            if ((this.TrasformaPreventivoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TrasformaPreventivoCompleted(this, new TrasformaPreventivoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends two integers, liv then codiceOrdine, after the password. The response is
        /// deserialized into a CambiamentoStatoOrdine object, not a primitive.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/IncrementoStatoOrdine", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public CambiamentoStatoOrdine IncrementoStatoOrdine(string pw, int liv, int codiceOrdine) {
            // Because liv and codiceOrdine are both int, swapping them here would still compile
            // while sending each value under the other's element name.
            object[] results = this.Invoke("IncrementoStatoOrdine", new object[] {
                        pw,
                        liv,
                        codiceOrdine});
            // The cast requires the first result to be a CambiamentoStatoOrdine instance.
            return ((CambiamentoStatoOrdine)(results[0]));
        }
        
        public void IncrementoStatoOrdineAsync(string pw, int liv, int codiceOrdine) {
            this.IncrementoStatoOrdineAsync(pw, liv, codiceOrdine, null);
        }
        
        public void IncrementoStatoOrdineAsync(string pw, int liv, int codiceOrdine, object userState) {
            if ((this.IncrementoStatoOrdineOperationCompleted == null)) {
                this.IncrementoStatoOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIncrementoStatoOrdineOperationCompleted);
            }
            this.InvokeAsync("IncrementoStatoOrdine", new object[] {
                        pw,
                        liv,
                        codiceOrdine}, this.IncrementoStatoOrdineOperationCompleted, userState);
        }
        
        /// <summary>
        /// The returned object reaches subscribers through IncrementoStatoOrdineCompletedEventArgs.
        /// </summary>
        private void OnIncrementoStatoOrdineOperationCompleted(object arg) {
            if ((this.IncrementoStatoOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IncrementoStatoOrdineCompleted(this, new IncrementoStatoOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Returns a DataTable whose columns are defined by the server's response schema. It is
        /// read the same way as in GetHardKeys.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/GetDettaglioOrdine", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetDettaglioOrdine(string pw, int codiceOrdine) {
            object[] results = this.Invoke("GetDettaglioOrdine", new object[] {
                        pw,
                        codiceOrdine});
            // Fails with an invalid cast if the first result is not a DataTable.
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetDettaglioOrdineAsync(string pw, int codiceOrdine) {
            this.GetDettaglioOrdineAsync(pw, codiceOrdine, null);
        }
        
        public void GetDettaglioOrdineAsync(string pw, int codiceOrdine, object userState) {
            if ((this.GetDettaglioOrdineOperationCompleted == null)) {
                this.GetDettaglioOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetDettaglioOrdineOperationCompleted);
            }
            this.InvokeAsync("GetDettaglioOrdine", new object[] {
                        pw,
                        codiceOrdine}, this.GetDettaglioOrdineOperationCompleted, userState);
        }
        
        private void OnGetDettaglioOrdineOperationCompleted(object arg) {
            if ((this.GetDettaglioOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetDettaglioOrdineCompleted(this, new GetDettaglioOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// The order is identified here by an argument named ordineID, while earlier order calls
        /// use codiceOrdine. The XML element names differ accordingly, since each comes from its
        /// parameter's name.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/CountArticoliOrdine", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int CountArticoliOrdine(string pw, int ordineID) {
            object[] results = this.Invoke("CountArticoliOrdine", new object[] {
                        pw,
                        ordineID});
            // Unboxes the integer count returned by the server.
            return ((int)(results[0]));
        }
        
        public void CountArticoliOrdineAsync(string pw, int ordineID) {
            this.CountArticoliOrdineAsync(pw, ordineID, null);
        }
        
        public void CountArticoliOrdineAsync(string pw, int ordineID, object userState) {
            if ((this.CountArticoliOrdineOperationCompleted == null)) {
                this.CountArticoliOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCountArticoliOrdineOperationCompleted);
            }
            this.InvokeAsync("CountArticoliOrdine", new object[] {
                        pw,
                        ordineID}, this.CountArticoliOrdineOperationCompleted, userState);
        }
        
        private void OnCountArticoliOrdineOperationCompleted(object arg) {
            if ((this.CountArticoliOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CountArticoliOrdineCompleted(this, new CountArticoliOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Same argument shape as CountArticoliOrdine, with the request going to a different action
        /// name. It returns an int.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/ChiaviHWSingoleOrdinabili", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int ChiaviHWSingoleOrdinabili(string pw, int ordineID) {
            object[] results = this.Invoke("ChiaviHWSingoleOrdinabili", new object[] {
                        pw,
                        ordineID});
            return ((int)(results[0]));
        }
        
        public void ChiaviHWSingoleOrdinabiliAsync(string pw, int ordineID) {
            this.ChiaviHWSingoleOrdinabiliAsync(pw, ordineID, null);
        }
        
        public void ChiaviHWSingoleOrdinabiliAsync(string pw, int ordineID, object userState) {
            if ((this.ChiaviHWSingoleOrdinabiliOperationCompleted == null)) {
                this.ChiaviHWSingoleOrdinabiliOperationCompleted = new System.Threading.SendOrPostCallback(this.OnChiaviHWSingoleOrdinabiliOperationCompleted);
            }
            this.InvokeAsync("ChiaviHWSingoleOrdinabili", new object[] {
                        pw,
                        ordineID}, this.ChiaviHWSingoleOrdinabiliOperationCompleted, userState);
        }
        
        private void OnChiaviHWSingoleOrdinabiliOperationCompleted(object arg) {
            if ((this.ChiaviHWSingoleOrdinabiliCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ChiaviHWSingoleOrdinabiliCompleted(this, new ChiaviHWSingoleOrdinabiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Same two-argument shape, sent to the ChiaviHWReteOrdinabili action and returning an int.
        /// Only the action and element names distinguish it from ChiaviHWSingoleOrdinabili.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/ChiaviHWReteOrdinabili", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int ChiaviHWReteOrdinabili(string pw, int ordineID) {
            object[] results = this.Invoke("ChiaviHWReteOrdinabili", new object[] {
                        pw,
                        ordineID});
            return ((int)(results[0]));
        }
        
        public void ChiaviHWReteOrdinabiliAsync(string pw, int ordineID) {
            this.ChiaviHWReteOrdinabiliAsync(pw, ordineID, null);
        }
        
        public void ChiaviHWReteOrdinabiliAsync(string pw, int ordineID, object userState) {
            if ((this.ChiaviHWReteOrdinabiliOperationCompleted == null)) {
                this.ChiaviHWReteOrdinabiliOperationCompleted = new System.Threading.SendOrPostCallback(this.OnChiaviHWReteOrdinabiliOperationCompleted);
            }
            this.InvokeAsync("ChiaviHWReteOrdinabili", new object[] {
                        pw,
                        ordineID}, this.ChiaviHWReteOrdinabiliOperationCompleted, userState);
        }
        
        private void OnChiaviHWReteOrdinabiliOperationCompleted(object arg) {
            if ((this.ChiaviHWReteOrdinabiliCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ChiaviHWReteOrdinabiliCompleted(this, new ChiaviHWReteOrdinabiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Adds a line to an order, sending an explicit price as decimal and a discount as double.
        /// The parameter quantità has a non-ASCII name, and the request element takes that same
        /// name, so the server must expect it verbatim.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/AddArticoloOrdine", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddArticoloOrdine(string pw, int idOrdine, int idArticolo, int quantità, decimal prezzo, double sconto, bool aggiornabile) {
            // Seven values in parameter order. prezzo and sconto are different numeric types and
            // are serialized as xs:decimal and xs:double respectively.
            object[] results = this.Invoke("AddArticoloOrdine", new object[] {
                        pw,
                        idOrdine,
                        idArticolo,
                        quantità,
                        prezzo,
                        sconto,
                        aggiornabile});
            return ((int)(results[0]));
        }
        
        public void AddArticoloOrdineAsync(string pw, int idOrdine, int idArticolo, int quantità, decimal prezzo, double sconto, bool aggiornabile) {
            this.AddArticoloOrdineAsync(pw, idOrdine, idArticolo, quantità, prezzo, sconto, aggiornabile, null);
        }
        
        public void AddArticoloOrdineAsync(string pw, int idOrdine, int idArticolo, int quantità, decimal prezzo, double sconto, bool aggiornabile, object userState) {
            if ((this.AddArticoloOrdineOperationCompleted == null)) {
                this.AddArticoloOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddArticoloOrdineOperationCompleted);
            }
            this.InvokeAsync("AddArticoloOrdine", new object[] {
                        pw,
                        idOrdine,
                        idArticolo,
                        quantità,
                        prezzo,
                        sconto,
                        aggiornabile}, this.AddArticoloOrdineOperationCompleted, userState);
        }
        
        private void OnAddArticoloOrdineOperationCompleted(object arg) {
            if ((this.AddArticoloOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddArticoloOrdineCompleted(this, new AddArticoloOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Shorter variant of AddArticoloOrdine under its own action name. It sends only order,
        /// article and quantity, with no price, discount or updatable flag.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/AddArticoloOrdine2", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddArticoloOrdine2(string pw, int idOrdine, int idArticolo, int quantità) {
            object[] results = this.Invoke("AddArticoloOrdine2", new object[] {
                        pw,
                        idOrdine,
                        idArticolo,
                        quantità});
            return ((int)(results[0]));
        }
        
        public void AddArticoloOrdine2Async(string pw, int idOrdine, int idArticolo, int quantità) {
            this.AddArticoloOrdine2Async(pw, idOrdine, idArticolo, quantità, null);
        }
        
        public void AddArticoloOrdine2Async(string pw, int idOrdine, int idArticolo, int quantità, object userState) {
            if ((this.AddArticoloOrdine2OperationCompleted == null)) {
                this.AddArticoloOrdine2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddArticoloOrdine2OperationCompleted);
            }
            this.InvokeAsync("AddArticoloOrdine2", new object[] {
                        pw,
                        idOrdine,
                        idArticolo,
                        quantità}, this.AddArticoloOrdine2OperationCompleted, userState);
        }
        
        private void OnAddArticoloOrdine2OperationCompleted(object arg) {
            if ((this.AddArticoloOrdine2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddArticoloOrdine2Completed(this, new AddArticoloOrdine2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends an order id and a module id and returns an int. It uses the same pattern as the
        /// other integer-returning calls.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/AddArticoloModulo", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddArticoloModulo(string pw, int idOrdine, int idModulo) {
            object[] results = this.Invoke("AddArticoloModulo", new object[] {
                        pw,
                        idOrdine,
                        idModulo});
            return ((int)(results[0]));
        }
        
        public void AddArticoloModuloAsync(string pw, int idOrdine, int idModulo) {
            this.AddArticoloModuloAsync(pw, idOrdine, idModulo, null);
        }
        
        public void AddArticoloModuloAsync(string pw, int idOrdine, int idModulo, object userState) {
            if ((this.AddArticoloModuloOperationCompleted == null)) {
                this.AddArticoloModuloOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddArticoloModuloOperationCompleted);
            }
            this.InvokeAsync("AddArticoloModulo", new object[] {
                        pw,
                        idOrdine,
                        idModulo}, this.AddArticoloModuloOperationCompleted, userState);
        }
        
        private void OnAddArticoloModuloOperationCompleted(object arg) {
            if ((this.AddArticoloModuloCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddArticoloModuloCompleted(this, new AddArticoloModuloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Takes both an order code and an article code and returns the server-defined DataTable.
        /// The cast and failure behaviour are the same as for GetDettaglioOrdine.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/GetDettaglioOrdineModuli", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetDettaglioOrdineModuli(string pw, int codiceOrdine, int codiceArticolo) {
            // The order of codiceOrdine then codiceArticolo matters: both are int, so a swap would
            // not be caught at compile time.
            object[] results = this.Invoke("GetDettaglioOrdineModuli", new object[] {
                        pw,
                        codiceOrdine,
                        codiceArticolo});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetDettaglioOrdineModuliAsync(string pw, int codiceOrdine, int codiceArticolo) {
            this.GetDettaglioOrdineModuliAsync(pw, codiceOrdine, codiceArticolo, null);
        }
        
        public void GetDettaglioOrdineModuliAsync(string pw, int codiceOrdine, int codiceArticolo, object userState) {
            if ((this.GetDettaglioOrdineModuliOperationCompleted == null)) {
                this.GetDettaglioOrdineModuliOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetDettaglioOrdineModuliOperationCompleted);
            }
            this.InvokeAsync("GetDettaglioOrdineModuli", new object[] {
                        pw,
                        codiceOrdine,
                        codiceArticolo}, this.GetDettaglioOrdineModuliOperationCompleted, userState);
        }
        
        private void OnGetDettaglioOrdineModuliOperationCompleted(object arg) {
            if ((this.GetDettaglioOrdineModuliCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetDettaglioOrdineModuliCompleted(this, new GetDettaglioOrdineModuliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Takes the same three arguments as GetDettaglioOrdineModuli but calls the delete action,
        /// and returns an int instead of a table.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor-services.example/DeleteDettaglioOrdineModuli", RequestNamespace="http://www.vendor-services.example/", ResponseNamespace="http://www.vendor-services.example/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeleteDettaglioOrdineModuli(string pw, int codiceOrdine, int codiceArticolo) {
            // Blocks until the server replies. A SOAP fault is thrown to the caller.
            object[] results = this.Invoke("DeleteDettaglioOrdineModuli", new object[] {
                        pw,
                        codiceOrdine,
                        codiceArticolo});
            return ((int)(results[0]));
        }
        
        /// <summary>
        /// Forwards to the overload taking userState, passing null, so completions of overlapping
        /// calls cannot be told apart by state.
        /// </summary>
        public void DeleteDettaglioOrdineModuliAsync(string pw, int codiceOrdine, int codiceArticolo) {
            this.DeleteDettaglioOrdineModuliAsync(pw, codiceOrdine, codiceArticolo, null);
        }
    }
}

#pragma warning restore 1591
