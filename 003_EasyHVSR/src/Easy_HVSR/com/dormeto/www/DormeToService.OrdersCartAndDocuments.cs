namespace Easy_HVSR.com.dormeto.www {
    using System.Diagnostics;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System;
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="DormeToServiceSoap", Namespace="http://www.dormeto.biz/")]
    public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        private System.Threading.SendOrPostCallback AddFatturaOperationCompleted;
        
        private System.Threading.SendOrPostCallback AddNotaDiCreditoOperationCompleted;
        
        private System.Threading.SendOrPostCallback IsArticoloOrdinatoOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetTotaleOrdineOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetModoPagamentoOrdineOperationCompleted;
        
        private System.Threading.SendOrPostCallback SellaServer2ServerOperationCompleted;
        
        private System.Threading.SendOrPostCallback SellaRedirectOperationCompleted;
        
        private System.Threading.SendOrPostCallback SellaRedirectSRLOperationCompleted;
        
        private System.Threading.SendOrPostCallback AddOtpOperationCompleted;
        
        private System.Threading.SendOrPostCallback AddPromoOperationCompleted;
        
        private System.Threading.SendOrPostCallback UpdatePromoOperationCompleted;
        
        private System.Threading.SendOrPostCallback DeletePromoOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetDettaglioCarrelloOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetDettaglioModuliCarrelloOperationCompleted;
        
        private System.Threading.SendOrPostCallback CreaCarrelloOperationCompleted;
        
        private System.Threading.SendOrPostCallback AddArticoloCarrelloOperationCompleted;
        
        private System.Threading.SendOrPostCallback AddArticoloModuloCarrelloOperationCompleted;
        
        private System.Threading.SendOrPostCallback DeleteArticoloCarrelloOperationCompleted;
        
        private System.Threading.SendOrPostCallback DeleteCarrelloOperationCompleted;
        
        public void AddFatturaAsync(string pw, int codiceOrdine, TipoLingua lang, bool inviaEmail, string[] indirizzoEmail, object userState) {
            if ((this.AddFatturaOperationCompleted == null)) {
                this.AddFatturaOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddFatturaOperationCompleted);
            }
            this.InvokeAsync("AddFattura", new object[] {
                        pw,
                        codiceOrdine,
                        lang,
                        inviaEmail,
                        indirizzoEmail}, this.AddFatturaOperationCompleted, userState);
        }
        
        private void OnAddFatturaOperationCompleted(object arg) {
            if ((this.AddFatturaCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddFatturaCompleted(this, new AddFatturaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddNotaDiCredito", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddNotaDiCredito(string pw, int liv, int OrdineID, int numero, System.DateTime data) {
            object[] results = this.Invoke("AddNotaDiCredito", new object[] {
                        pw,
                        liv,
                        OrdineID,
                        numero,
                        data});
            return ((int)(results[0]));
        }
        
        public void AddNotaDiCreditoAsync(string pw, int liv, int OrdineID, int numero, System.DateTime data) {
            this.AddNotaDiCreditoAsync(pw, liv, OrdineID, numero, data, null);
        }
        
        public void AddNotaDiCreditoAsync(string pw, int liv, int OrdineID, int numero, System.DateTime data, object userState) {
            if ((this.AddNotaDiCreditoOperationCompleted == null)) {
                this.AddNotaDiCreditoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddNotaDiCreditoOperationCompleted);
            }
            this.InvokeAsync("AddNotaDiCredito", new object[] {
                        pw,
                        liv,
                        OrdineID,
                        numero,
                        data}, this.AddNotaDiCreditoOperationCompleted, userState);
        }
        
        private void OnAddNotaDiCreditoOperationCompleted(object arg) {
            if ((this.AddNotaDiCreditoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddNotaDiCreditoCompleted(this, new AddNotaDiCreditoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsArticoloOrdinato", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool IsArticoloOrdinato(string pw, int clienteID, int codiceArticolo, int ordineCorrente) {
            object[] results = this.Invoke("IsArticoloOrdinato", new object[] {
                        pw,
                        clienteID,
                        codiceArticolo,
                        ordineCorrente});
            return ((bool)(results[0]));
        }
        
        public void IsArticoloOrdinatoAsync(string pw, int clienteID, int codiceArticolo, int ordineCorrente) {
            this.IsArticoloOrdinatoAsync(pw, clienteID, codiceArticolo, ordineCorrente, null);
        }
        
        public void IsArticoloOrdinatoAsync(string pw, int clienteID, int codiceArticolo, int ordineCorrente, object userState) {
            if ((this.IsArticoloOrdinatoOperationCompleted == null)) {
                this.IsArticoloOrdinatoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIsArticoloOrdinatoOperationCompleted);
            }
            this.InvokeAsync("IsArticoloOrdinato", new object[] {
                        pw,
                        clienteID,
                        codiceArticolo,
                        ordineCorrente}, this.IsArticoloOrdinatoOperationCompleted, userState);
        }
        
        private void OnIsArticoloOrdinatoOperationCompleted(object arg) {
            if ((this.IsArticoloOrdinatoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IsArticoloOrdinatoCompleted(this, new IsArticoloOrdinatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetTotaleOrdine", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public decimal GetTotaleOrdine(string pw, int codiceOrdine) {
            object[] results = this.Invoke("GetTotaleOrdine", new object[] {
                        pw,
                        codiceOrdine});
            return ((decimal)(results[0]));
        }
        
        public void GetTotaleOrdineAsync(string pw, int codiceOrdine) {
            this.GetTotaleOrdineAsync(pw, codiceOrdine, null);
        }
        
        public void GetTotaleOrdineAsync(string pw, int codiceOrdine, object userState) {
            if ((this.GetTotaleOrdineOperationCompleted == null)) {
                this.GetTotaleOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetTotaleOrdineOperationCompleted);
            }
            this.InvokeAsync("GetTotaleOrdine", new object[] {
                        pw,
                        codiceOrdine}, this.GetTotaleOrdineOperationCompleted, userState);
        }
        
        private void OnGetTotaleOrdineOperationCompleted(object arg) {
            if ((this.GetTotaleOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetTotaleOrdineCompleted(this, new GetTotaleOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetModoPagamentoOrdine", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int GetModoPagamentoOrdine(string pw, int idOrdine) {
            object[] results = this.Invoke("GetModoPagamentoOrdine", new object[] {
                        pw,
                        idOrdine});
            return ((int)(results[0]));
        }
        
        public void GetModoPagamentoOrdineAsync(string pw, int idOrdine) {
            this.GetModoPagamentoOrdineAsync(pw, idOrdine, null);
        }
        
        public void GetModoPagamentoOrdineAsync(string pw, int idOrdine, object userState) {
            if ((this.GetModoPagamentoOrdineOperationCompleted == null)) {
                this.GetModoPagamentoOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetModoPagamentoOrdineOperationCompleted);
            }
            this.InvokeAsync("GetModoPagamentoOrdine", new object[] {
                        pw,
                        idOrdine}, this.GetModoPagamentoOrdineOperationCompleted, userState);
        }
        
        private void OnGetModoPagamentoOrdineOperationCompleted(object arg) {
            if ((this.GetModoPagamentoOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetModoPagamentoOrdineCompleted(this, new GetModoPagamentoOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SellaServer2Server", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void SellaServer2Server(string MshopLogin, string stringaEsito) {
            this.Invoke("SellaServer2Server", new object[] {
                        MshopLogin,
                        stringaEsito});
        }
        
        public void SellaServer2ServerAsync(string MshopLogin, string stringaEsito) {
            this.SellaServer2ServerAsync(MshopLogin, stringaEsito, null);
        }
        
        public void SellaServer2ServerAsync(string MshopLogin, string stringaEsito, object userState) {
            if ((this.SellaServer2ServerOperationCompleted == null)) {
                this.SellaServer2ServerOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSellaServer2ServerOperationCompleted);
            }
            this.InvokeAsync("SellaServer2Server", new object[] {
                        MshopLogin,
                        stringaEsito}, this.SellaServer2ServerOperationCompleted, userState);
        }
        
        private void OnSellaServer2ServerOperationCompleted(object arg) {
            if ((this.SellaServer2ServerCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SellaServer2ServerCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SellaRedirect", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SellaRedirect(int idOrdine, string email) {
            object[] results = this.Invoke("SellaRedirect", new object[] {
                        idOrdine,
                        email});
            return ((string)(results[0]));
        }
        
        public void SellaRedirectAsync(int idOrdine, string email) {
            this.SellaRedirectAsync(idOrdine, email, null);
        }
        
        public void SellaRedirectAsync(int idOrdine, string email, object userState) {
            if ((this.SellaRedirectOperationCompleted == null)) {
                this.SellaRedirectOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSellaRedirectOperationCompleted);
            }
            this.InvokeAsync("SellaRedirect", new object[] {
                        idOrdine,
                        email}, this.SellaRedirectOperationCompleted, userState);
        }
        
        private void OnSellaRedirectOperationCompleted(object arg) {
            if ((this.SellaRedirectCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SellaRedirectCompleted(this, new SellaRedirectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SellaRedirectSRL", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string SellaRedirectSRL(int idOrdine, string email) {
            object[] results = this.Invoke("SellaRedirectSRL", new object[] {
                        idOrdine,
                        email});
            return ((string)(results[0]));
        }
        
        public void SellaRedirectSRLAsync(int idOrdine, string email) {
            this.SellaRedirectSRLAsync(idOrdine, email, null);
        }
        
        public void SellaRedirectSRLAsync(int idOrdine, string email, object userState) {
            if ((this.SellaRedirectSRLOperationCompleted == null)) {
                this.SellaRedirectSRLOperationCompleted = new System.Threading.SendOrPostCallback(this.OnSellaRedirectSRLOperationCompleted);
            }
            this.InvokeAsync("SellaRedirectSRL", new object[] {
                        idOrdine,
                        email}, this.SellaRedirectSRLOperationCompleted, userState);
        }
        
        private void OnSellaRedirectSRLOperationCompleted(object arg) {
            if ((this.SellaRedirectSRLCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.SellaRedirectSRLCompleted(this, new SellaRedirectSRLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOtp", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void AddOtp(string pw, bool ric, string[] otp) {
            this.Invoke("AddOtp", new object[] {
                        pw,
                        ric,
                        otp});
        }
        
        public void AddOtpAsync(string pw, bool ric, string[] otp) {
            this.AddOtpAsync(pw, ric, otp, null);
        }
        
        public void AddOtpAsync(string pw, bool ric, string[] otp, object userState) {
            if ((this.AddOtpOperationCompleted == null)) {
                this.AddOtpOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddOtpOperationCompleted);
            }
            this.InvokeAsync("AddOtp", new object[] {
                        pw,
                        ric,
                        otp}, this.AddOtpOperationCompleted, userState);
        }
        
        private void OnAddOtpOperationCompleted(object arg) {
            if ((this.AddOtpCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddOtpCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddPromo", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddPromo(string pw, string codicePromo, bool tipoPerc, double valore, System.DateTime dataScadenza) {
            object[] results = this.Invoke("AddPromo", new object[] {
                        pw,
                        codicePromo,
                        tipoPerc,
                        valore,
                        dataScadenza});
            return ((int)(results[0]));
        }
        
        public void AddPromoAsync(string pw, string codicePromo, bool tipoPerc, double valore, System.DateTime dataScadenza) {
            this.AddPromoAsync(pw, codicePromo, tipoPerc, valore, dataScadenza, null);
        }
        
        public void AddPromoAsync(string pw, string codicePromo, bool tipoPerc, double valore, System.DateTime dataScadenza, object userState) {
            if ((this.AddPromoOperationCompleted == null)) {
                this.AddPromoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddPromoOperationCompleted);
            }
            this.InvokeAsync("AddPromo", new object[] {
                        pw,
                        codicePromo,
                        tipoPerc,
                        valore,
                        dataScadenza}, this.AddPromoOperationCompleted, userState);
        }
        
        private void OnAddPromoOperationCompleted(object arg) {
            if ((this.AddPromoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddPromoCompleted(this, new AddPromoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdatePromo", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int UpdatePromo(string pw, string codicePromo, string nuovoCodicePromo, System.DateTime dataScadenza) {
            object[] results = this.Invoke("UpdatePromo", new object[] {
                        pw,
                        codicePromo,
                        nuovoCodicePromo,
                        dataScadenza});
            return ((int)(results[0]));
        }
        
        public void UpdatePromoAsync(string pw, string codicePromo, string nuovoCodicePromo, System.DateTime dataScadenza) {
            this.UpdatePromoAsync(pw, codicePromo, nuovoCodicePromo, dataScadenza, null);
        }
        
        public void UpdatePromoAsync(string pw, string codicePromo, string nuovoCodicePromo, System.DateTime dataScadenza, object userState) {
            if ((this.UpdatePromoOperationCompleted == null)) {
                this.UpdatePromoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdatePromoOperationCompleted);
            }
            this.InvokeAsync("UpdatePromo", new object[] {
                        pw,
                        codicePromo,
                        nuovoCodicePromo,
                        dataScadenza}, this.UpdatePromoOperationCompleted, userState);
        }
        
        private void OnUpdatePromoOperationCompleted(object arg) {
            if ((this.UpdatePromoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdatePromoCompleted(this, new UpdatePromoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeletePromo", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeletePromo(string pw, string codicePromo) {
            object[] results = this.Invoke("DeletePromo", new object[] {
                        pw,
                        codicePromo});
            return ((int)(results[0]));
        }
        
        public void DeletePromoAsync(string pw, string codicePromo) {
            this.DeletePromoAsync(pw, codicePromo, null);
        }
        
        public void DeletePromoAsync(string pw, string codicePromo, object userState) {
            if ((this.DeletePromoOperationCompleted == null)) {
                this.DeletePromoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeletePromoOperationCompleted);
            }
            this.InvokeAsync("DeletePromo", new object[] {
                        pw,
                        codicePromo}, this.DeletePromoOperationCompleted, userState);
        }
        
        private void OnDeletePromoOperationCompleted(object arg) {
            if ((this.DeletePromoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DeletePromoCompleted(this, new DeletePromoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDettaglioCarrello", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetDettaglioCarrello(string pw, int idCarrello) {
            object[] results = this.Invoke("GetDettaglioCarrello", new object[] {
                        pw,
                        idCarrello});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetDettaglioCarrelloAsync(string pw, int idCarrello) {
            this.GetDettaglioCarrelloAsync(pw, idCarrello, null);
        }
        
        public void GetDettaglioCarrelloAsync(string pw, int idCarrello, object userState) {
            if ((this.GetDettaglioCarrelloOperationCompleted == null)) {
                this.GetDettaglioCarrelloOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetDettaglioCarrelloOperationCompleted);
            }
            this.InvokeAsync("GetDettaglioCarrello", new object[] {
                        pw,
                        idCarrello}, this.GetDettaglioCarrelloOperationCompleted, userState);
        }
        
        private void OnGetDettaglioCarrelloOperationCompleted(object arg) {
            if ((this.GetDettaglioCarrelloCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetDettaglioCarrelloCompleted(this, new GetDettaglioCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDettaglioModuliCarrello", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetDettaglioModuliCarrello(string pw, int idCarrello) {
            object[] results = this.Invoke("GetDettaglioModuliCarrello", new object[] {
                        pw,
                        idCarrello});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetDettaglioModuliCarrelloAsync(string pw, int idCarrello) {
            this.GetDettaglioModuliCarrelloAsync(pw, idCarrello, null);
        }
        
        public void GetDettaglioModuliCarrelloAsync(string pw, int idCarrello, object userState) {
            if ((this.GetDettaglioModuliCarrelloOperationCompleted == null)) {
                this.GetDettaglioModuliCarrelloOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetDettaglioModuliCarrelloOperationCompleted);
            }
            this.InvokeAsync("GetDettaglioModuliCarrello", new object[] {
                        pw,
                        idCarrello}, this.GetDettaglioModuliCarrelloOperationCompleted, userState);
        }
        
        private void OnGetDettaglioModuliCarrelloOperationCompleted(object arg) {
            if ((this.GetDettaglioModuliCarrelloCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetDettaglioModuliCarrelloCompleted(this, new GetDettaglioModuliCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreaCarrello", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int CreaCarrello(string pw) {
            object[] results = this.Invoke("CreaCarrello", new object[] {
                        pw});
            return ((int)(results[0]));
        }
        
        public void CreaCarrelloAsync(string pw) {
            this.CreaCarrelloAsync(pw, null);
        }
        
        public void CreaCarrelloAsync(string pw, object userState) {
            if ((this.CreaCarrelloOperationCompleted == null)) {
                this.CreaCarrelloOperationCompleted = new System.Threading.SendOrPostCallback(this.OnCreaCarrelloOperationCompleted);
            }
            this.InvokeAsync("CreaCarrello", new object[] {
                        pw}, this.CreaCarrelloOperationCompleted, userState);
        }
        
        private void OnCreaCarrelloOperationCompleted(object arg) {
            if ((this.CreaCarrelloCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.CreaCarrelloCompleted(this, new CreaCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddArticoloCarrello", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddArticoloCarrello(string pw, int idCarrello, int idArticolo, int quantità) {
            object[] results = this.Invoke("AddArticoloCarrello", new object[] {
                        pw,
                        idCarrello,
                        idArticolo,
                        quantità});
            return ((int)(results[0]));
        }
        
        public void AddArticoloCarrelloAsync(string pw, int idCarrello, int idArticolo, int quantità) {
            this.AddArticoloCarrelloAsync(pw, idCarrello, idArticolo, quantità, null);
        }
        
        public void AddArticoloCarrelloAsync(string pw, int idCarrello, int idArticolo, int quantità, object userState) {
            if ((this.AddArticoloCarrelloOperationCompleted == null)) {
                this.AddArticoloCarrelloOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddArticoloCarrelloOperationCompleted);
            }
            this.InvokeAsync("AddArticoloCarrello", new object[] {
                        pw,
                        idCarrello,
                        idArticolo,
                        quantità}, this.AddArticoloCarrelloOperationCompleted, userState);
        }
        
        private void OnAddArticoloCarrelloOperationCompleted(object arg) {
            if ((this.AddArticoloCarrelloCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddArticoloCarrelloCompleted(this, new AddArticoloCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddArticoloModuloCarrello", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddArticoloModuloCarrello(string pw, int idCarrello, int idModulo) {
            object[] results = this.Invoke("AddArticoloModuloCarrello", new object[] {
                        pw,
                        idCarrello,
                        idModulo});
            return ((int)(results[0]));
        }
        
        public void AddArticoloModuloCarrelloAsync(string pw, int idCarrello, int idModulo) {
            this.AddArticoloModuloCarrelloAsync(pw, idCarrello, idModulo, null);
        }
        
        public void AddArticoloModuloCarrelloAsync(string pw, int idCarrello, int idModulo, object userState) {
            if ((this.AddArticoloModuloCarrelloOperationCompleted == null)) {
                this.AddArticoloModuloCarrelloOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddArticoloModuloCarrelloOperationCompleted);
            }
            this.InvokeAsync("AddArticoloModuloCarrello", new object[] {
                        pw,
                        idCarrello,
                        idModulo}, this.AddArticoloModuloCarrelloOperationCompleted, userState);
        }
        
        private void OnAddArticoloModuloCarrelloOperationCompleted(object arg) {
            if ((this.AddArticoloModuloCarrelloCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddArticoloModuloCarrelloCompleted(this, new AddArticoloModuloCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteArticoloCarrello", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeleteArticoloCarrello(string pw, int idCarrello, int idArticolo) {
            object[] results = this.Invoke("DeleteArticoloCarrello", new object[] {
                        pw,
                        idCarrello,
                        idArticolo});
            return ((int)(results[0]));
        }
        
        public void DeleteArticoloCarrelloAsync(string pw, int idCarrello, int idArticolo) {
            this.DeleteArticoloCarrelloAsync(pw, idCarrello, idArticolo, null);
        }
        
        public void DeleteArticoloCarrelloAsync(string pw, int idCarrello, int idArticolo, object userState) {
            if ((this.DeleteArticoloCarrelloOperationCompleted == null)) {
                this.DeleteArticoloCarrelloOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteArticoloCarrelloOperationCompleted);
            }
            this.InvokeAsync("DeleteArticoloCarrello", new object[] {
                        pw,
                        idCarrello,
                        idArticolo}, this.DeleteArticoloCarrelloOperationCompleted, userState);
        }
        
        private void OnDeleteArticoloCarrelloOperationCompleted(object arg) {
            if ((this.DeleteArticoloCarrelloCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DeleteArticoloCarrelloCompleted(this, new DeleteArticoloCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteCarrello", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int DeleteCarrello(string pw, int idCarrello) {
            object[] results = this.Invoke("DeleteCarrello", new object[] {
                        pw,
                        idCarrello});
            return ((int)(results[0]));
        }
        
        public void DeleteCarrelloAsync(string pw, int idCarrello) {
            this.DeleteCarrelloAsync(pw, idCarrello, null);
        }
        
        public void DeleteCarrelloAsync(string pw, int idCarrello, object userState) {
            if ((this.DeleteCarrelloOperationCompleted == null)) {
                this.DeleteCarrelloOperationCompleted = new System.Threading.SendOrPostCallback(this.OnDeleteCarrelloOperationCompleted);
            }
            this.InvokeAsync("DeleteCarrello", new object[] {
                        pw,
                        idCarrello}, this.DeleteCarrelloOperationCompleted, userState);
        }
        
        private void OnDeleteCarrelloOperationCompleted(object arg) {
            if ((this.DeleteCarrelloCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.DeleteCarrelloCompleted(this, new DeleteCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDocumenti", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetDocumenti(string pw, int codiceCliente) {
            object[] results = this.Invoke("GetDocumenti", new object[] {
                        pw,
                        codiceCliente});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetDocumentiAsync(string pw, int codiceCliente) {
            this.GetDocumentiAsync(pw, codiceCliente, null);
        }
    }
}
