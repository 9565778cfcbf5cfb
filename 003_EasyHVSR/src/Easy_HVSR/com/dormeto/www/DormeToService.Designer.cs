namespace Easy_HVSR.com.dormeto.www {
    
    
    public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddIndirizzo", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddIndirizzo(string pw, int idCliente, int tipologia, int nazione, int comune, string cap, string indirizzo, string frazione) {
            object[] results = this.Invoke("AddIndirizzo", new object[] {
                        pw,
                        idCliente,
                        tipologia,
                        nazione,
                        comune,
                        cap,
                        indirizzo,
                        frazione});
            return ((int)(results[0]));
        }
        
        public void AddIndirizzoAsync(string pw, int idCliente, int tipologia, int nazione, int comune, string cap, string indirizzo, string frazione) {
            this.AddIndirizzoAsync(pw, idCliente, tipologia, nazione, comune, cap, indirizzo, frazione, null);
        }
        
        public void AddIndirizzoAsync(string pw, int idCliente, int tipologia, int nazione, int comune, string cap, string indirizzo, string frazione, object userState) {
            if ((this.AddIndirizzoOperationCompleted == null)) {
                this.AddIndirizzoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddIndirizzoOperationCompleted);
            }
            this.InvokeAsync("AddIndirizzo", new object[] {
                        pw,
                        idCliente,
                        tipologia,
                        nazione,
                        comune,
                        cap,
                        indirizzo,
                        frazione}, this.AddIndirizzoOperationCompleted, userState);
        }
        
        private void OnAddIndirizzoOperationCompleted(object arg) {
            if ((this.AddIndirizzoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddIndirizzoCompleted(this, new AddIndirizzoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetIndirizzi", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetIndirizzi(string pw, int codiceCliente) {
            object[] results = this.Invoke("GetIndirizzi", new object[] {
                        pw,
                        codiceCliente});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetIndirizziAsync(string pw, int codiceCliente) {
            this.GetIndirizziAsync(pw, codiceCliente, null);
        }
        
        public void GetIndirizziAsync(string pw, int codiceCliente, object userState) {
            if ((this.GetIndirizziOperationCompleted == null)) {
                this.GetIndirizziOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetIndirizziOperationCompleted);
            }
            this.InvokeAsync("GetIndirizzi", new object[] {
                        pw,
                        codiceCliente}, this.GetIndirizziOperationCompleted, userState);
        }
        
        private void OnGetIndirizziOperationCompleted(object arg) {
            if ((this.GetIndirizziCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetIndirizziCompleted(this, new GetIndirizziCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetIndirizziSintetici", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetIndirizziSintetici(string pw, int codiceCliente) {
            object[] results = this.Invoke("GetIndirizziSintetici", new object[] {
                        pw,
                        codiceCliente});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetIndirizziSinteticiAsync(string pw, int codiceCliente) {
            this.GetIndirizziSinteticiAsync(pw, codiceCliente, null);
        }
        
        public void GetIndirizziSinteticiAsync(string pw, int codiceCliente, object userState) {
            if ((this.GetIndirizziSinteticiOperationCompleted == null)) {
                this.GetIndirizziSinteticiOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetIndirizziSinteticiOperationCompleted);
            }
            this.InvokeAsync("GetIndirizziSintetici", new object[] {
                        pw,
                        codiceCliente}, this.GetIndirizziSinteticiOperationCompleted, userState);
        }
        
        private void OnGetIndirizziSinteticiOperationCompleted(object arg) {
            if ((this.GetIndirizziSinteticiCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetIndirizziSinteticiCompleted(this, new GetIndirizziSinteticiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateIndirizzo", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int UpdateIndirizzo(string pw, int codiceCliente, int TipoIndirizzo, int nazione, int comune, string cap, string indirizzo, string frazione) {
            object[] results = this.Invoke("UpdateIndirizzo", new object[] {
                        pw,
                        codiceCliente,
                        TipoIndirizzo,
                        nazione,
                        comune,
                        cap,
                        indirizzo,
                        frazione});
            return ((int)(results[0]));
        }
        
        public void UpdateIndirizzoAsync(string pw, int codiceCliente, int TipoIndirizzo, int nazione, int comune, string cap, string indirizzo, string frazione) {
            this.UpdateIndirizzoAsync(pw, codiceCliente, TipoIndirizzo, nazione, comune, cap, indirizzo, frazione, null);
        }
        
        public void UpdateIndirizzoAsync(string pw, int codiceCliente, int TipoIndirizzo, int nazione, int comune, string cap, string indirizzo, string frazione, object userState) {
            if ((this.UpdateIndirizzoOperationCompleted == null)) {
                this.UpdateIndirizzoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateIndirizzoOperationCompleted);
            }
            this.InvokeAsync("UpdateIndirizzo", new object[] {
                        pw,
                        codiceCliente,
                        TipoIndirizzo,
                        nazione,
                        comune,
                        cap,
                        indirizzo,
                        frazione}, this.UpdateIndirizzoOperationCompleted, userState);
        }
        
        private void OnUpdateIndirizzoOperationCompleted(object arg) {
            if ((this.UpdateIndirizzoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateIndirizzoCompleted(this, new UpdateIndirizzoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteIndirizzo", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeleteIndirizzo(string pw, int clienteID, int tipoIndirizzo) {
            object[] results = this.Invoke("DeleteIndirizzo", new object[] {
                        pw,
                        clienteID,
                        tipoIndirizzo});
            return ((int)(results[0]));
        }
        
        public void DeleteIndirizzoAsync(string pw, int clienteID, int tipoIndirizzo) {
            this.DeleteIndirizzoAsync(pw, clienteID, tipoIndirizzo, null);
        }
        
        public void DeleteIndirizzoAsync(string pw, int clienteID, int tipoIndirizzo, object userState) {
            if ((this.DeleteIndirizzoOperationCompleted == null)) {
                this.DeleteIndirizzoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteIndirizzoOperationCompleted);
            }
            this.InvokeAsync("DeleteIndirizzo", new object[] {
                        pw,
                        clienteID,
                        tipoIndirizzo}, this.DeleteIndirizzoOperationCompleted, userState);
        }
        
        private void OnDeleteIndirizzoOperationCompleted(object arg) {
            if ((this.DeleteIndirizzoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DeleteIndirizzoCompleted(this, new DeleteIndirizzoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TipiIndirizzoDisponibili", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable TipiIndirizzoDisponibili(string pw, int IdCliente) {
            object[] results = this.Invoke("TipiIndirizzoDisponibili", new object[] {
                        pw,
                        IdCliente});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void TipiIndirizzoDisponibiliAsync(string pw, int IdCliente) {
            this.TipiIndirizzoDisponibiliAsync(pw, IdCliente, null);
        }
        
        public void TipiIndirizzoDisponibiliAsync(string pw, int IdCliente, object userState) {
            if ((this.TipiIndirizzoDisponibiliOperationCompleted == null)) {
                this.TipiIndirizzoDisponibiliOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTipiIndirizzoDisponibiliOperationCompleted);
            }
            this.InvokeAsync("TipiIndirizzoDisponibili", new object[] {
                        pw,
                        IdCliente}, this.TipiIndirizzoDisponibiliOperationCompleted, userState);
        }
        
        private void OnTipiIndirizzoDisponibiliOperationCompleted(object arg) {
            if ((this.TipiIndirizzoDisponibiliCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TipiIndirizzoDisponibiliCompleted(this, new TipiIndirizzoDisponibiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetLocalitàCompleta", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetLocalitàCompleta(string pw, int codiceCliente, int tipoIndirizzo) {
            object[] results = this.Invoke("GetLocalitàCompleta", new object[] {
                        pw,
                        codiceCliente,
                        tipoIndirizzo});
            return ((string)(results[0]));
        }
        
        public void GetLocalitàCompletaAsync(string pw, int codiceCliente, int tipoIndirizzo) {
            this.GetLocalitàCompletaAsync(pw, codiceCliente, tipoIndirizzo, null);
        }
        
        public void GetLocalitàCompletaAsync(string pw, int codiceCliente, int tipoIndirizzo, object userState) {
            if ((this.GetLocalitàCompletaOperationCompleted == null)) {
                this.GetLocalitàCompletaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetLocalitàCompletaOperationCompleted);
            }
            this.InvokeAsync("GetLocalitàCompleta", new object[] {
                        pw,
                        codiceCliente,
                        tipoIndirizzo}, this.GetLocalitàCompletaOperationCompleted, userState);
        }
        
        private void OnGetLocalitàCompletaOperationCompleted(object arg) {
            if ((this.GetLocalitàCompletaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetLocalitàCompletaCompleted(this, new GetLocalitàCompletaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetRecapiti", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetRecapiti(string pw, int codiceCliente) {
            object[] results = this.Invoke("GetRecapiti", new object[] {
                        pw,
                        codiceCliente});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetRecapitiAsync(string pw, int codiceCliente) {
            this.GetRecapitiAsync(pw, codiceCliente, null);
        }
        
        public void GetRecapitiAsync(string pw, int codiceCliente, object userState) {
            if ((this.GetRecapitiOperationCompleted == null)) {
                this.GetRecapitiOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetRecapitiOperationCompleted);
            }
            this.InvokeAsync("GetRecapiti", new object[] {
                        pw,
                        codiceCliente}, this.GetRecapitiOperationCompleted, userState);
        }
        
        private void OnGetRecapitiOperationCompleted(object arg) {
            if ((this.GetRecapitiCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetRecapitiCompleted(this, new GetRecapitiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetRecapiti2", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetRecapiti2(string pw, int codiceCliente, TipoRecapito tipo) {
            object[] results = this.Invoke("GetRecapiti2", new object[] {
                        pw,
                        codiceCliente,
                        tipo});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetRecapiti2Async(string pw, int codiceCliente, TipoRecapito tipo) {
            this.GetRecapiti2Async(pw, codiceCliente, tipo, null);
        }
        
        public void GetRecapiti2Async(string pw, int codiceCliente, TipoRecapito tipo, object userState) {
            if ((this.GetRecapiti2OperationCompleted == null)) {
                this.GetRecapiti2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetRecapiti2OperationCompleted);
            }
            this.InvokeAsync("GetRecapiti2", new object[] {
                        pw,
                        codiceCliente,
                        tipo}, this.GetRecapiti2OperationCompleted, userState);
        }
        
        private void OnGetRecapiti2OperationCompleted(object arg) {
            if ((this.GetRecapiti2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetRecapiti2Completed(this, new GetRecapiti2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateRecapito", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int UpdateRecapito(string pw, int clienteID, string valore, string nuovoValore, int tipo) {
            object[] results = this.Invoke("UpdateRecapito", new object[] {
                        pw,
                        clienteID,
                        valore,
                        nuovoValore,
                        tipo});
            return ((int)(results[0]));
        }
        
        public void UpdateRecapitoAsync(string pw, int clienteID, string valore, string nuovoValore, int tipo) {
            this.UpdateRecapitoAsync(pw, clienteID, valore, nuovoValore, tipo, null);
        }
        
        public void UpdateRecapitoAsync(string pw, int clienteID, string valore, string nuovoValore, int tipo, object userState) {
            if ((this.UpdateRecapitoOperationCompleted == null)) {
                this.UpdateRecapitoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateRecapitoOperationCompleted);
            }
            this.InvokeAsync("UpdateRecapito", new object[] {
                        pw,
                        clienteID,
                        valore,
                        nuovoValore,
                        tipo}, this.UpdateRecapitoOperationCompleted, userState);
        }
        
        private void OnUpdateRecapitoOperationCompleted(object arg) {
            if ((this.UpdateRecapitoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateRecapitoCompleted(this, new UpdateRecapitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddRecapito", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddRecapito(string pw, int clienteID, string valore, int tipo) {
            object[] results = this.Invoke("AddRecapito", new object[] {
                        pw,
                        clienteID,
                        valore,
                        tipo});
            return ((int)(results[0]));
        }
        
        public void AddRecapitoAsync(string pw, int clienteID, string valore, int tipo) {
            this.AddRecapitoAsync(pw, clienteID, valore, tipo, null);
        }
        
        public void AddRecapitoAsync(string pw, int clienteID, string valore, int tipo, object userState) {
            if ((this.AddRecapitoOperationCompleted == null)) {
                this.AddRecapitoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddRecapitoOperationCompleted);
            }
            this.InvokeAsync("AddRecapito", new object[] {
                        pw,
                        clienteID,
                        valore,
                        tipo}, this.AddRecapitoOperationCompleted, userState);
        }
        
        private void OnAddRecapitoOperationCompleted(object arg) {
            if ((this.AddRecapitoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddRecapitoCompleted(this, new AddRecapitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetAccountExternalPass", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string GetAccountExternalPass(string pw, string userID) {
            object[] results = this.Invoke("GetAccountExternalPass", new object[] {
                        pw,
                        userID});
            return ((string)(results[0]));
        }
        
        public void GetAccountExternalPassAsync(string pw, string userID) {
            this.GetAccountExternalPassAsync(pw, userID, null);
        }
        
        public void GetAccountExternalPassAsync(string pw, string userID, object userState) {
            if ((this.GetAccountExternalPassOperationCompleted == null)) {
                this.GetAccountExternalPassOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetAccountExternalPassOperationCompleted);
            }
            this.InvokeAsync("GetAccountExternalPass", new object[] {
                        pw,
                        userID}, this.GetAccountExternalPassOperationCompleted, userState);
        }
        
        private void OnGetAccountExternalPassOperationCompleted(object arg) {
            if ((this.GetAccountExternalPassCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetAccountExternalPassCompleted(this, new GetAccountExternalPassCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreateAccountExternal", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool CreateAccountExternal(string pw, string userID, int ClienteId, string email) {
            object[] results = this.Invoke("CreateAccountExternal", new object[] {
                        pw,
                        userID,
                        ClienteId,
                        email});
            return ((bool)(results[0]));
        }
        
        public void CreateAccountExternalAsync(string pw, string userID, int ClienteId, string email) {
            this.CreateAccountExternalAsync(pw, userID, ClienteId, email, null);
        }
        
        public void CreateAccountExternalAsync(string pw, string userID, int ClienteId, string email, object userState) {
            if ((this.CreateAccountExternalOperationCompleted == null)) {
                this.CreateAccountExternalOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCreateAccountExternalOperationCompleted);
            }
            this.InvokeAsync("CreateAccountExternal", new object[] {
                        pw,
                        userID,
                        ClienteId,
                        email}, this.CreateAccountExternalOperationCompleted, userState);
        }
        
        private void OnCreateAccountExternalOperationCompleted(object arg) {
            if ((this.CreateAccountExternalCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CreateAccountExternalCompleted(this, new CreateAccountExternalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteRecapito", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeleteRecapito(string pw, int clienteID, string valore) {
            object[] results = this.Invoke("DeleteRecapito", new object[] {
                        pw,
                        clienteID,
                        valore});
            return ((int)(results[0]));
        }
        
        public void DeleteRecapitoAsync(string pw, int clienteID, string valore) {
            this.DeleteRecapitoAsync(pw, clienteID, valore, null);
        }
        
        public void DeleteRecapitoAsync(string pw, int clienteID, string valore, object userState) {
            if ((this.DeleteRecapitoOperationCompleted == null)) {
                this.DeleteRecapitoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteRecapitoOperationCompleted);
            }
            this.InvokeAsync("DeleteRecapito", new object[] {
                        pw,
                        clienteID,
                        valore}, this.DeleteRecapitoOperationCompleted, userState);
        }
        
        private void OnDeleteRecapitoOperationCompleted(object arg) {
            if ((this.DeleteRecapitoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DeleteRecapitoCompleted(this, new DeleteRecapitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasRecapito", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool HasRecapito(string pw, int clienteID, int tipo) {
            object[] results = this.Invoke("HasRecapito", new object[] {
                        pw,
                        clienteID,
                        tipo});
            return ((bool)(results[0]));
        }
        
        public void HasRecapitoAsync(string pw, int clienteID, int tipo) {
            this.HasRecapitoAsync(pw, clienteID, tipo, null);
        }
        
        public void HasRecapitoAsync(string pw, int clienteID, int tipo, object userState) {
            if ((this.HasRecapitoOperationCompleted == null)) {
                this.HasRecapitoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnHasRecapitoOperationCompleted);
            }
            this.InvokeAsync("HasRecapito", new object[] {
                        pw,
                        clienteID,
                        tipo}, this.HasRecapitoOperationCompleted, userState);
        }
        
        private void OnHasRecapitoOperationCompleted(object arg) {
            if ((this.HasRecapitoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.HasRecapitoCompleted(this, new HasRecapitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasMobilePhone", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool HasMobilePhone(string pw, int clienteID) {
            object[] results = this.Invoke("HasMobilePhone", new object[] {
                        pw,
                        clienteID});
            return ((bool)(results[0]));
        }
        
        public void HasMobilePhoneAsync(string pw, int clienteID) {
            this.HasMobilePhoneAsync(pw, clienteID, null);
        }
        
        public void HasMobilePhoneAsync(string pw, int clienteID, object userState) {
            if ((this.HasMobilePhoneOperationCompleted == null)) {
                this.HasMobilePhoneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnHasMobilePhoneOperationCompleted);
            }
            this.InvokeAsync("HasMobilePhone", new object[] {
                        pw,
                        clienteID}, this.HasMobilePhoneOperationCompleted, userState);
        }
        
        private void OnHasMobilePhoneOperationCompleted(object arg) {
            if ((this.HasMobilePhoneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.HasMobilePhoneCompleted(this, new HasMobilePhoneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasEmail", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool HasEmail(string pw, int clienteID) {
            object[] results = this.Invoke("HasEmail", new object[] {
                        pw,
                        clienteID});
            return ((bool)(results[0]));
        }
        
        public void HasEmailAsync(string pw, int clienteID) {
            this.HasEmailAsync(pw, clienteID, null);
        }
        
        public void HasEmailAsync(string pw, int clienteID, object userState) {
            if ((this.HasEmailOperationCompleted == null)) {
                this.HasEmailOperationCompleted = new System.Threading.SendOrPostCallback(this.OnHasEmailOperationCompleted);
            }
            this.InvokeAsync("HasEmail", new object[] {
                        pw,
                        clienteID}, this.HasEmailOperationCompleted, userState);
        }
        
        private void OnHasEmailOperationCompleted(object arg) {
            if ((this.HasEmailCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.HasEmailCompleted(this, new HasEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasFax", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool HasFax(string pw, int clienteID) {
            object[] results = this.Invoke("HasFax", new object[] {
                        pw,
                        clienteID});
            return ((bool)(results[0]));
        }
        
        public void HasFaxAsync(string pw, int clienteID) {
            this.HasFaxAsync(pw, clienteID, null);
        }
        
        public void HasFaxAsync(string pw, int clienteID, object userState) {
            if ((this.HasFaxOperationCompleted == null)) {
                this.HasFaxOperationCompleted = new System.Threading.SendOrPostCallback(this.OnHasFaxOperationCompleted);
            }
            this.InvokeAsync("HasFax", new object[] {
                        pw,
                        clienteID}, this.HasFaxOperationCompleted, userState);
        }
        
        private void OnHasFaxOperationCompleted(object arg) {
            if ((this.HasFaxCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.HasFaxCompleted(this, new HasFaxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasTelephone", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool HasTelephone(string pw, int clienteID) {
            object[] results = this.Invoke("HasTelephone", new object[] {
                        pw,
                        clienteID});
            return ((bool)(results[0]));
        }
        
        public void HasTelephoneAsync(string pw, int clienteID) {
            this.HasTelephoneAsync(pw, clienteID, null);
        }
        
        public void HasTelephoneAsync(string pw, int clienteID, object userState) {
            if ((this.HasTelephoneOperationCompleted == null)) {
                this.HasTelephoneOperationCompleted = new System.Threading.SendOrPostCallback(this.OnHasTelephoneOperationCompleted);
            }
            this.InvokeAsync("HasTelephone", new object[] {
                        pw,
                        clienteID}, this.HasTelephoneOperationCompleted, userState);
        }
        
        private void OnHasTelephoneOperationCompleted(object arg) {
            if ((this.HasTelephoneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.HasTelephoneCompleted(this, new HasTelephoneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
    }
}
