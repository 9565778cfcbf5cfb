namespace Easy_HVSR.com.dormeto.www {
    using System;
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.ComponentModel;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="DormeToServiceSoap", Namespace="http://www.dormeto.biz/")]
    public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        private System.Threading.SendOrPostCallback QueryOrdineRivCollabOperationCompleted;
        
        private System.Threading.SendOrPostCallback DeleteOrdineRivCollabOperationCompleted;
        
        private System.Threading.SendOrPostCallback AddPartecipanteFormazioneOperationCompleted;
        
        private System.Threading.SendOrPostCallback DeletePartecipanteFormazioneOperationCompleted;
        
        private System.Threading.SendOrPostCallback IsIscrittoFormazioneOperationCompleted;
        
        private System.Threading.SendOrPostCallback FormazionePostiRimanentiOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetPartecipantiFormazioneOperationCompleted;
        
        private System.Threading.SendOrPostCallback AddFormazioneOperationCompleted;
        
        private System.Threading.SendOrPostCallback UpdateFormazioneOperationCompleted;
        
        private System.Threading.SendOrPostCallback SetClienteOperatoreOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetLanguageForNationOperationCompleted;
        
        private System.Threading.SendOrPostCallback IsClienteOperatoreOperationCompleted;
        
        private System.Threading.SendOrPostCallback IsOrdineOperatoreOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetOperatoreClienteOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetLivelloOperatoreOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetDatiCLienteOperationCompleted;
        
        private System.Threading.SendOrPostCallback RegisterOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetVersioneSoftwareAttivabileOperationCompleted;
        
        private System.Threading.SendOrPostCallback UnRegisterOperationCompleted;
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/QueryOrdineRivCollab", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int QueryOrdineRivCollab(string pw, int ordineID) {
            object[] results = this.Invoke("QueryOrdineRivCollab", new object[] {
                        pw,
                        ordineID});
            return ((int)(results[0]));
        }
        
        public void QueryOrdineRivCollabAsync(string pw, int ordineID) {
            this.QueryOrdineRivCollabAsync(pw, ordineID, null);
        }
        
        public void QueryOrdineRivCollabAsync(string pw, int ordineID, object userState) {
            if ((this.QueryOrdineRivCollabOperationCompleted == null)) {
                this.QueryOrdineRivCollabOperationCompleted = new System.Threading.SendOrPostCallback(this.OnQueryOrdineRivCollabOperationCompleted);
            }
            this.InvokeAsync("QueryOrdineRivCollab", new object[] {
                        pw,
                        ordineID}, this.QueryOrdineRivCollabOperationCompleted, userState);
        }
        
        private void OnQueryOrdineRivCollabOperationCompleted(object arg) {
            if ((this.QueryOrdineRivCollabCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.QueryOrdineRivCollabCompleted(this, new QueryOrdineRivCollabCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteOrdineRivCollab", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void DeleteOrdineRivCollab(string pw, int ordineID) {
            this.Invoke("DeleteOrdineRivCollab", new object[] {
                        pw,
                        ordineID});
        }
        
        public void DeleteOrdineRivCollabAsync(string pw, int ordineID) {
            this.DeleteOrdineRivCollabAsync(pw, ordineID, null);
        }
        
        public void DeleteOrdineRivCollabAsync(string pw, int ordineID, object userState) {
            if ((this.DeleteOrdineRivCollabOperationCompleted == null)) {
                this.DeleteOrdineRivCollabOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteOrdineRivCollabOperationCompleted);
            }
            this.InvokeAsync("DeleteOrdineRivCollab", new object[] {
                        pw,
                        ordineID}, this.DeleteOrdineRivCollabOperationCompleted, userState);
        }
        
        private void OnDeleteOrdineRivCollabOperationCompleted(object arg) {
            if ((this.DeleteOrdineRivCollabCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DeleteOrdineRivCollabCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddPartecipanteFormazione", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddPartecipanteFormazione(string pw, int idFormazione, int idPartecipante) {
            object[] results = this.Invoke("AddPartecipanteFormazione", new object[] {
                        pw,
                        idFormazione,
                        idPartecipante});
            return ((int)(results[0]));
        }
        
        public void AddPartecipanteFormazioneAsync(string pw, int idFormazione, int idPartecipante) {
            this.AddPartecipanteFormazioneAsync(pw, idFormazione, idPartecipante, null);
        }
        
        public void AddPartecipanteFormazioneAsync(string pw, int idFormazione, int idPartecipante, object userState) {
            if ((this.AddPartecipanteFormazioneOperationCompleted == null)) {
                this.AddPartecipanteFormazioneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddPartecipanteFormazioneOperationCompleted);
            }
            this.InvokeAsync("AddPartecipanteFormazione", new object[] {
                        pw,
                        idFormazione,
                        idPartecipante}, this.AddPartecipanteFormazioneOperationCompleted, userState);
        }
        
        private void OnAddPartecipanteFormazioneOperationCompleted(object arg) {
            if ((this.AddPartecipanteFormazioneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddPartecipanteFormazioneCompleted(this, new AddPartecipanteFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeletePartecipanteFormazione", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeletePartecipanteFormazione(string pw, int idFormazione, int idPartecipante) {
            object[] results = this.Invoke("DeletePartecipanteFormazione", new object[] {
                        pw,
                        idFormazione,
                        idPartecipante});
            return ((int)(results[0]));
        }
        
        public void DeletePartecipanteFormazioneAsync(string pw, int idFormazione, int idPartecipante) {
            this.DeletePartecipanteFormazioneAsync(pw, idFormazione, idPartecipante, null);
        }
        
        public void DeletePartecipanteFormazioneAsync(string pw, int idFormazione, int idPartecipante, object userState) {
            if ((this.DeletePartecipanteFormazioneOperationCompleted == null)) {
                this.DeletePartecipanteFormazioneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeletePartecipanteFormazioneOperationCompleted);
            }
            this.InvokeAsync("DeletePartecipanteFormazione", new object[] {
                        pw,
                        idFormazione,
                        idPartecipante}, this.DeletePartecipanteFormazioneOperationCompleted, userState);
        }
        
        private void OnDeletePartecipanteFormazioneOperationCompleted(object arg) {
            if ((this.DeletePartecipanteFormazioneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DeletePartecipanteFormazioneCompleted(this, new DeletePartecipanteFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsIscrittoFormazione", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsIscrittoFormazione(string pw, int idFormazione, int idPartecipante) {
            object[] results = this.Invoke("IsIscrittoFormazione", new object[] {
                        pw,
                        idFormazione,
                        idPartecipante});
            return ((bool)(results[0]));
        }
        
        public void IsIscrittoFormazioneAsync(string pw, int idFormazione, int idPartecipante) {
            this.IsIscrittoFormazioneAsync(pw, idFormazione, idPartecipante, null);
        }
        
        public void IsIscrittoFormazioneAsync(string pw, int idFormazione, int idPartecipante, object userState) {
            if ((this.IsIscrittoFormazioneOperationCompleted == null)) {
                this.IsIscrittoFormazioneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsIscrittoFormazioneOperationCompleted);
            }
            this.InvokeAsync("IsIscrittoFormazione", new object[] {
                        pw,
                        idFormazione,
                        idPartecipante}, this.IsIscrittoFormazioneOperationCompleted, userState);
        }
        
        private void OnIsIscrittoFormazioneOperationCompleted(object arg) {
            if ((this.IsIscrittoFormazioneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsIscrittoFormazioneCompleted(this, new IsIscrittoFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/FormazionePostiRimanenti", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int FormazionePostiRimanenti(string pw, int idFormazione) {
            object[] results = this.Invoke("FormazionePostiRimanenti", new object[] {
                        pw,
                        idFormazione});
            return ((int)(results[0]));
        }
        
        public void FormazionePostiRimanentiAsync(string pw, int idFormazione) {
            this.FormazionePostiRimanentiAsync(pw, idFormazione, null);
        }
        
        public void FormazionePostiRimanentiAsync(string pw, int idFormazione, object userState) {
            if ((this.FormazionePostiRimanentiOperationCompleted == null)) {
                this.FormazionePostiRimanentiOperationCompleted = new System.Threading.SendOrPostCallback(this.OnFormazionePostiRimanentiOperationCompleted);
            }
            this.InvokeAsync("FormazionePostiRimanenti", new object[] {
                        pw,
                        idFormazione}, this.FormazionePostiRimanentiOperationCompleted, userState);
        }
        
        private void OnFormazionePostiRimanentiOperationCompleted(object arg) {
            if ((this.FormazionePostiRimanentiCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.FormazionePostiRimanentiCompleted(this, new FormazionePostiRimanentiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetPartecipantiFormazione", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetPartecipantiFormazione(string pw, int idCorso) {
            object[] results = this.Invoke("GetPartecipantiFormazione", new object[] {
                        pw,
                        idCorso});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetPartecipantiFormazioneAsync(string pw, int idCorso) {
            this.GetPartecipantiFormazioneAsync(pw, idCorso, null);
        }
        
        public void GetPartecipantiFormazioneAsync(string pw, int idCorso, object userState) {
            if ((this.GetPartecipantiFormazioneOperationCompleted == null)) {
                this.GetPartecipantiFormazioneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetPartecipantiFormazioneOperationCompleted);
            }
            this.InvokeAsync("GetPartecipantiFormazione", new object[] {
                        pw,
                        idCorso}, this.GetPartecipantiFormazioneOperationCompleted, userState);
        }
        
        private void OnGetPartecipantiFormazioneOperationCompleted(object arg) {
            if ((this.GetPartecipantiFormazioneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetPartecipantiFormazioneCompleted(this, new GetPartecipantiFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddFormazione", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddFormazione(string pw, string nome, string descrizione, System.DateTime Data, int partecipanti) {
            object[] results = this.Invoke("AddFormazione", new object[] {
                        pw,
                        nome,
                        descrizione,
                        Data,
                        partecipanti});
            return ((int)(results[0]));
        }
        
        public void AddFormazioneAsync(string pw, string nome, string descrizione, System.DateTime Data, int partecipanti) {
            this.AddFormazioneAsync(pw, nome, descrizione, Data, partecipanti, null);
        }
        
        public void AddFormazioneAsync(string pw, string nome, string descrizione, System.DateTime Data, int partecipanti, object userState) {
            if ((this.AddFormazioneOperationCompleted == null)) {
                this.AddFormazioneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddFormazioneOperationCompleted);
            }
            this.InvokeAsync("AddFormazione", new object[] {
                        pw,
                        nome,
                        descrizione,
                        Data,
                        partecipanti}, this.AddFormazioneOperationCompleted, userState);
        }
        
        private void OnAddFormazioneOperationCompleted(object arg) {
            if ((this.AddFormazioneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddFormazioneCompleted(this, new AddFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateFormazione", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void UpdateFormazione(string pw, int ID, string nome, string descrizione, System.DateTime Data, int partecipanti) {
            this.Invoke("UpdateFormazione", new object[] {
                        pw,
                        ID,
                        nome,
                        descrizione,
                        Data,
                        partecipanti});
        }
        
        public void UpdateFormazioneAsync(string pw, int ID, string nome, string descrizione, System.DateTime Data, int partecipanti) {
            this.UpdateFormazioneAsync(pw, ID, nome, descrizione, Data, partecipanti, null);
        }
        
        public void UpdateFormazioneAsync(string pw, int ID, string nome, string descrizione, System.DateTime Data, int partecipanti, object userState) {
            if ((this.UpdateFormazioneOperationCompleted == null)) {
                this.UpdateFormazioneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateFormazioneOperationCompleted);
            }
            this.InvokeAsync("UpdateFormazione", new object[] {
                        pw,
                        ID,
                        nome,
                        descrizione,
                        Data,
                        partecipanti}, this.UpdateFormazioneOperationCompleted, userState);
        }
        
        private void OnUpdateFormazioneOperationCompleted(object arg) {
            if ((this.UpdateFormazioneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateFormazioneCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetClienteOperatore", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int SetClienteOperatore(string pw, int idOperatore, int idCliente) {
            object[] results = this.Invoke("SetClienteOperatore", new object[] {
                        pw,
                        idOperatore,
                        idCliente});
            return ((int)(results[0]));
        }
        
        public void SetClienteOperatoreAsync(string pw, int idOperatore, int idCliente) {
            this.SetClienteOperatoreAsync(pw, idOperatore, idCliente, null);
        }
        
        public void SetClienteOperatoreAsync(string pw, int idOperatore, int idCliente, object userState) {
            if ((this.SetClienteOperatoreOperationCompleted == null)) {
                this.SetClienteOperatoreOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSetClienteOperatoreOperationCompleted);
            }
            this.InvokeAsync("SetClienteOperatore", new object[] {
                        pw,
                        idOperatore,
                        idCliente}, this.SetClienteOperatoreOperationCompleted, userState);
        }
        
        private void OnSetClienteOperatoreOperationCompleted(object arg) {
            if ((this.SetClienteOperatoreCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SetClienteOperatoreCompleted(this, new SetClienteOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetLanguageForNation", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public TipoLingua GetLanguageForNation(string pw, int idNation) {
            object[] results = this.Invoke("GetLanguageForNation", new object[] {
                        pw,
                        idNation});
            return ((TipoLingua)(results[0]));
        }
        
        public void GetLanguageForNationAsync(string pw, int idNation) {
            this.GetLanguageForNationAsync(pw, idNation, null);
        }
        
        public void GetLanguageForNationAsync(string pw, int idNation, object userState) {
            if ((this.GetLanguageForNationOperationCompleted == null)) {
                this.GetLanguageForNationOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetLanguageForNationOperationCompleted);
            }
            this.InvokeAsync("GetLanguageForNation", new object[] {
                        pw,
                        idNation}, this.GetLanguageForNationOperationCompleted, userState);
        }
        
        private void OnGetLanguageForNationOperationCompleted(object arg) {
            if ((this.GetLanguageForNationCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetLanguageForNationCompleted(this, new GetLanguageForNationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsClienteOperatore", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsClienteOperatore(string pw, int idOperatore, int idCliente) {
            object[] results = this.Invoke("IsClienteOperatore", new object[] {
                        pw,
                        idOperatore,
                        idCliente});
            return ((bool)(results[0]));
        }
        
        public void IsClienteOperatoreAsync(string pw, int idOperatore, int idCliente) {
            this.IsClienteOperatoreAsync(pw, idOperatore, idCliente, null);
        }
        
        public void IsClienteOperatoreAsync(string pw, int idOperatore, int idCliente, object userState) {
            if ((this.IsClienteOperatoreOperationCompleted == null)) {
                this.IsClienteOperatoreOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsClienteOperatoreOperationCompleted);
            }
            this.InvokeAsync("IsClienteOperatore", new object[] {
                        pw,
                        idOperatore,
                        idCliente}, this.IsClienteOperatoreOperationCompleted, userState);
        }
        
        private void OnIsClienteOperatoreOperationCompleted(object arg) {
            if ((this.IsClienteOperatoreCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsClienteOperatoreCompleted(this, new IsClienteOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsOrdineOperatore", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsOrdineOperatore(string pw, int idOperatore, int idOrdine) {
            object[] results = this.Invoke("IsOrdineOperatore", new object[] {
                        pw,
                        idOperatore,
                        idOrdine});
            return ((bool)(results[0]));
        }
        
        public void IsOrdineOperatoreAsync(string pw, int idOperatore, int idOrdine) {
            this.IsOrdineOperatoreAsync(pw, idOperatore, idOrdine, null);
        }
        
        public void IsOrdineOperatoreAsync(string pw, int idOperatore, int idOrdine, object userState) {
            if ((this.IsOrdineOperatoreOperationCompleted == null)) {
                this.IsOrdineOperatoreOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsOrdineOperatoreOperationCompleted);
            }
            this.InvokeAsync("IsOrdineOperatore", new object[] {
                        pw,
                        idOperatore,
                        idOrdine}, this.IsOrdineOperatoreOperationCompleted, userState);
        }
        
        private void OnIsOrdineOperatoreOperationCompleted(object arg) {
            if ((this.IsOrdineOperatoreCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsOrdineOperatoreCompleted(this, new IsOrdineOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetOperatoreCliente", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int GetOperatoreCliente(string pw, int clienteID) {
            object[] results = this.Invoke("GetOperatoreCliente", new object[] {
                        pw,
                        clienteID});
            return ((int)(results[0]));
        }
        
        public void GetOperatoreClienteAsync(string pw, int clienteID) {
            this.GetOperatoreClienteAsync(pw, clienteID, null);
        }
        
        public void GetOperatoreClienteAsync(string pw, int clienteID, object userState) {
            if ((this.GetOperatoreClienteOperationCompleted == null)) {
                this.GetOperatoreClienteOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetOperatoreClienteOperationCompleted);
            }
            this.InvokeAsync("GetOperatoreCliente", new object[] {
                        pw,
                        clienteID}, this.GetOperatoreClienteOperationCompleted, userState);
        }
        
        private void OnGetOperatoreClienteOperationCompleted(object arg) {
            if ((this.GetOperatoreClienteCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetOperatoreClienteCompleted(this, new GetOperatoreClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetLivelloOperatore", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int GetLivelloOperatore(string pw, int operatoreID) {
            object[] results = this.Invoke("GetLivelloOperatore", new object[] {
                        pw,
                        operatoreID});
            return ((int)(results[0]));
        }
        
        public void GetLivelloOperatoreAsync(string pw, int operatoreID) {
            this.GetLivelloOperatoreAsync(pw, operatoreID, null);
        }
        
        public void GetLivelloOperatoreAsync(string pw, int operatoreID, object userState) {
            if ((this.GetLivelloOperatoreOperationCompleted == null)) {
                this.GetLivelloOperatoreOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetLivelloOperatoreOperationCompleted);
            }
            this.InvokeAsync("GetLivelloOperatore", new object[] {
                        pw,
                        operatoreID}, this.GetLivelloOperatoreOperationCompleted, userState);
        }
        
        private void OnGetLivelloOperatoreOperationCompleted(object arg) {
            if ((this.GetLivelloOperatoreCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetLivelloOperatoreCompleted(this, new GetLivelloOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDatiCLiente", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public InfoCliente GetDatiCLiente(string pw, string User, string pass) {
            object[] results = this.Invoke("GetDatiCLiente", new object[] {
                        pw,
                        User,
                        pass});
            return ((InfoCliente)(results[0]));
        }
        
        public void GetDatiCLienteAsync(string pw, string User, string pass) {
            this.GetDatiCLienteAsync(pw, User, pass, null);
        }
        
        public void GetDatiCLienteAsync(string pw, string User, string pass, object userState) {
            if ((this.GetDatiCLienteOperationCompleted == null)) {
                this.GetDatiCLienteOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetDatiCLienteOperationCompleted);
            }
            this.InvokeAsync("GetDatiCLiente", new object[] {
                        pw,
                        User,
                        pass}, this.GetDatiCLienteOperationCompleted, userState);
        }
        
        private void OnGetDatiCLienteOperationCompleted(object arg) {
            if ((this.GetDatiCLienteCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetDatiCLienteCompleted(this, new GetDatiCLienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/Register", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string Register(string pw, string User, string pass, string REGControl, string productID) {
            object[] results = this.Invoke("Register", new object[] {
                        pw,
                        User,
                        pass,
                        REGControl,
                        productID});
            return ((string)(results[0]));
        }
        
        public void RegisterAsync(string pw, string User, string pass, string REGControl, string productID) {
            this.RegisterAsync(pw, User, pass, REGControl, productID, null);
        }
        
        public void RegisterAsync(string pw, string User, string pass, string REGControl, string productID, object userState) {
            if ((this.RegisterOperationCompleted == null)) {
                this.RegisterOperationCompleted = new System.Threading.SendOrPostCallback(this.OnRegisterOperationCompleted);
            }
            this.InvokeAsync("Register", new object[] {
                        pw,
                        User,
                        pass,
                        REGControl,
                        productID}, this.RegisterOperationCompleted, userState);
        }
        
        private void OnRegisterOperationCompleted(object arg) {
            if ((this.RegisterCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.RegisterCompleted(this, new RegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetVersioneSoftwareAttivabile", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int GetVersioneSoftwareAttivabile(string pw, string ClienteID, string productID) {
            object[] results = this.Invoke("GetVersioneSoftwareAttivabile", new object[] {
                        pw,
                        ClienteID,
                        productID});
            return ((int)(results[0]));
        }
        
        public void GetVersioneSoftwareAttivabileAsync(string pw, string ClienteID, string productID) {
            this.GetVersioneSoftwareAttivabileAsync(pw, ClienteID, productID, null);
        }
        
        public void GetVersioneSoftwareAttivabileAsync(string pw, string ClienteID, string productID, object userState) {
            if ((this.GetVersioneSoftwareAttivabileOperationCompleted == null)) {
                this.GetVersioneSoftwareAttivabileOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetVersioneSoftwareAttivabileOperationCompleted);
            }
            this.InvokeAsync("GetVersioneSoftwareAttivabile", new object[] {
                        pw,
                        ClienteID,
                        productID}, this.GetVersioneSoftwareAttivabileOperationCompleted, userState);
        }
        
        private void OnGetVersioneSoftwareAttivabileOperationCompleted(object arg) {
            if ((this.GetVersioneSoftwareAttivabileCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetVersioneSoftwareAttivabileCompleted(this, new GetVersioneSoftwareAttivabileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UnRegister", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string UnRegister(string pw, string User, string pass, string REGControl, string productID) {
            object[] results = this.Invoke("UnRegister", new object[] {
                        pw,
                        User,
                        pass,
                        REGControl,
                        productID});
            return ((string)(results[0]));
        }
        
        public void UnRegisterAsync(string pw, string User, string pass, string REGControl, string productID) {
            this.UnRegisterAsync(pw, User, pass, REGControl, productID, null);
        }
        
        public void UnRegisterAsync(string pw, string User, string pass, string REGControl, string productID, object userState) {
            if ((this.UnRegisterOperationCompleted == null)) {
                this.UnRegisterOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUnRegisterOperationCompleted);
            }
            this.InvokeAsync("UnRegister", new object[] {
                        pw,
                        User,
                        pass,
                        REGControl,
                        productID}, this.UnRegisterOperationCompleted, userState);
        }
    }
}
