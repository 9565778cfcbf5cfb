namespace Easy_HVSR.com.dormeto.www {
    using System.Data;
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="DormeToServiceSoap", Namespace="http://www.dormeto.biz/")]
    public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        private System.Threading.SendOrPostCallback InvioNewsLetterOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetRiepilogoDatiRinnoviOperationCompleted;
        
        private System.Threading.SendOrPostCallback AddRinnovoOperationCompleted;
        
        private System.Threading.SendOrPostCallback AddRinnovo2OperationCompleted;
        
        private System.Threading.SendOrPostCallback GetOpzioniRinnoviOperationCompleted;
        
        private System.Threading.SendOrPostCallback ModificaStatoRinnovoOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetListaClientiLicenzeScaduteOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetCostoClientiNonRinnovabiliOperationCompleted;
        
        private System.Threading.SendOrPostCallback AggiornaScadenzaSoftwareOperationCompleted;
        
        private System.Threading.SendOrPostCallback AggiornaTipoLicenzaSoftwareOperationCompleted;
        
        private System.Threading.SendOrPostCallback GetElencoSoftwareOperationCompleted;
        
        private System.Threading.SendOrPostCallback TrasferisciLicenzeOrdineOperationCompleted;
        
        private System.Threading.SendOrPostCallback UltimaVersioneSoftwareOperationCompleted;
        
        private System.Threading.SendOrPostCallback UpdateSoftwareOperationCompleted;
        
        private System.Threading.SendOrPostCallback UpdateSoftwareLangOperationCompleted;
        
        private System.Threading.SendOrPostCallback UpdateListinoOperationCompleted;
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/InvioNewsLetter", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void InvioNewsLetter(string pw, TipoLingua lingua, string subject, string linkUrl) {
            this.Invoke("InvioNewsLetter", new object[] {
                        pw,
                        lingua,
                        subject,
                        linkUrl});
        }
        
        public void InvioNewsLetterAsync(string pw, TipoLingua lingua, string subject, string linkUrl) {
            this.InvioNewsLetterAsync(pw, lingua, subject, linkUrl, null);
        }
        
        public void InvioNewsLetterAsync(string pw, TipoLingua lingua, string subject, string linkUrl, object userState) {
            if ((this.InvioNewsLetterOperationCompleted == null)) {
                this.InvioNewsLetterOperationCompleted = new System.Threading.SendOrPostCallback(this.OnInvioNewsLetterOperationCompleted);
            }
            this.InvokeAsync("InvioNewsLetter", new object[] {
                        pw,
                        lingua,
                        subject,
                        linkUrl}, this.InvioNewsLetterOperationCompleted, userState);
        }
        
        private void OnInvioNewsLetterOperationCompleted(object arg) {
            if ((this.InvioNewsLetterCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.InvioNewsLetterCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetRiepilogoDatiRinnovi", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetRiepilogoDatiRinnovi(string pw, int codiceCliente) {
            object[] results = this.Invoke("GetRiepilogoDatiRinnovi", new object[] {
                        pw,
                        codiceCliente});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetRiepilogoDatiRinnoviAsync(string pw, int codiceCliente) {
            this.GetRiepilogoDatiRinnoviAsync(pw, codiceCliente, null);
        }
        
        public void GetRiepilogoDatiRinnoviAsync(string pw, int codiceCliente, object userState) {
            if ((this.GetRiepilogoDatiRinnoviOperationCompleted == null)) {
                this.GetRiepilogoDatiRinnoviOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetRiepilogoDatiRinnoviOperationCompleted);
            }
            this.InvokeAsync("GetRiepilogoDatiRinnovi", new object[] {
                        pw,
                        codiceCliente}, this.GetRiepilogoDatiRinnoviOperationCompleted, userState);
        }
        
        private void OnGetRiepilogoDatiRinnoviOperationCompleted(object arg) {
            if ((this.GetRiepilogoDatiRinnoviCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetRiepilogoDatiRinnoviCompleted(this, new GetRiepilogoDatiRinnoviCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddRinnovo", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int AddRinnovo(string pw, int codiceCliente, int tipoPagamento, decimal costo) {
            object[] results = this.Invoke("AddRinnovo", new object[] {
                        pw,
                        codiceCliente,
                        tipoPagamento,
                        costo});
            return ((int)(results[0]));
        }
        
        public void AddRinnovoAsync(string pw, int codiceCliente, int tipoPagamento, decimal costo) {
            this.AddRinnovoAsync(pw, codiceCliente, tipoPagamento, costo, null);
        }
        
        public void AddRinnovoAsync(string pw, int codiceCliente, int tipoPagamento, decimal costo, object userState) {
            if ((this.AddRinnovoOperationCompleted == null)) {
                this.AddRinnovoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddRinnovoOperationCompleted);
            }
            this.InvokeAsync("AddRinnovo", new object[] {
                        pw,
                        codiceCliente,
                        tipoPagamento,
                        costo}, this.AddRinnovoOperationCompleted, userState);
        }
        
        private void OnAddRinnovoOperationCompleted(object arg) {
            if ((this.AddRinnovoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddRinnovoCompleted(this, new AddRinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddRinnovo2", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string AddRinnovo2(int clienteID, string email, int tipoPagamento) {
            object[] results = this.Invoke("AddRinnovo2", new object[] {
                        clienteID,
                        email,
                        tipoPagamento});
            return ((string)(results[0]));
        }
        
        public void AddRinnovo2Async(int clienteID, string email, int tipoPagamento) {
            this.AddRinnovo2Async(clienteID, email, tipoPagamento, null);
        }
        
        public void AddRinnovo2Async(int clienteID, string email, int tipoPagamento, object userState) {
            if ((this.AddRinnovo2OperationCompleted == null)) {
                this.AddRinnovo2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnAddRinnovo2OperationCompleted);
            }
            this.InvokeAsync("AddRinnovo2", new object[] {
                        clienteID,
                        email,
                        tipoPagamento}, this.AddRinnovo2OperationCompleted, userState);
        }
        
        private void OnAddRinnovo2OperationCompleted(object arg) {
            if ((this.AddRinnovo2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AddRinnovo2Completed(this, new AddRinnovo2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetOpzioniRinnovi", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetOpzioniRinnovi(string pw, int codiceCliente) {
            object[] results = this.Invoke("GetOpzioniRinnovi", new object[] {
                        pw,
                        codiceCliente});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetOpzioniRinnoviAsync(string pw, int codiceCliente) {
            this.GetOpzioniRinnoviAsync(pw, codiceCliente, null);
        }
        
        public void GetOpzioniRinnoviAsync(string pw, int codiceCliente, object userState) {
            if ((this.GetOpzioniRinnoviOperationCompleted == null)) {
                this.GetOpzioniRinnoviOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetOpzioniRinnoviOperationCompleted);
            }
            this.InvokeAsync("GetOpzioniRinnovi", new object[] {
                        pw,
                        codiceCliente}, this.GetOpzioniRinnoviOperationCompleted, userState);
        }
        
        private void OnGetOpzioniRinnoviOperationCompleted(object arg) {
            if ((this.GetOpzioniRinnoviCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetOpzioniRinnoviCompleted(this, new GetOpzioniRinnoviCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ModificaStatoRinnovo", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int ModificaStatoRinnovo(string pw, int codiceCliente, int codiceArticolo, bool stato) {
            object[] results = this.Invoke("ModificaStatoRinnovo", new object[] {
                        pw,
                        codiceCliente,
                        codiceArticolo,
                        stato});
            return ((int)(results[0]));
        }
        
        public void ModificaStatoRinnovoAsync(string pw, int codiceCliente, int codiceArticolo, bool stato) {
            this.ModificaStatoRinnovoAsync(pw, codiceCliente, codiceArticolo, stato, null);
        }
        
        public void ModificaStatoRinnovoAsync(string pw, int codiceCliente, int codiceArticolo, bool stato, object userState) {
            if ((this.ModificaStatoRinnovoOperationCompleted == null)) {
                this.ModificaStatoRinnovoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnModificaStatoRinnovoOperationCompleted);
            }
            this.InvokeAsync("ModificaStatoRinnovo", new object[] {
                        pw,
                        codiceCliente,
                        codiceArticolo,
                        stato}, this.ModificaStatoRinnovoOperationCompleted, userState);
        }
        
        private void OnModificaStatoRinnovoOperationCompleted(object arg) {
            if ((this.ModificaStatoRinnovoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ModificaStatoRinnovoCompleted(this, new ModificaStatoRinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetListaClientiLicenzeScadute", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetListaClientiLicenzeScadute(string pw) {
            object[] results = this.Invoke("GetListaClientiLicenzeScadute", new object[] {
                        pw});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetListaClientiLicenzeScaduteAsync(string pw) {
            this.GetListaClientiLicenzeScaduteAsync(pw, null);
        }
        
        public void GetListaClientiLicenzeScaduteAsync(string pw, object userState) {
            if ((this.GetListaClientiLicenzeScaduteOperationCompleted == null)) {
                this.GetListaClientiLicenzeScaduteOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetListaClientiLicenzeScaduteOperationCompleted);
            }
            this.InvokeAsync("GetListaClientiLicenzeScadute", new object[] {
                        pw}, this.GetListaClientiLicenzeScaduteOperationCompleted, userState);
        }
        
        private void OnGetListaClientiLicenzeScaduteOperationCompleted(object arg) {
            if ((this.GetListaClientiLicenzeScaduteCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetListaClientiLicenzeScaduteCompleted(this, new GetListaClientiLicenzeScaduteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetCostoClientiNonRinnovabili", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetCostoClientiNonRinnovabili(string pw, int clienteID) {
            object[] results = this.Invoke("GetCostoClientiNonRinnovabili", new object[] {
                        pw,
                        clienteID});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetCostoClientiNonRinnovabiliAsync(string pw, int clienteID) {
            this.GetCostoClientiNonRinnovabiliAsync(pw, clienteID, null);
        }
        
        public void GetCostoClientiNonRinnovabiliAsync(string pw, int clienteID, object userState) {
            if ((this.GetCostoClientiNonRinnovabiliOperationCompleted == null)) {
                this.GetCostoClientiNonRinnovabiliOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetCostoClientiNonRinnovabiliOperationCompleted);
            }
            this.InvokeAsync("GetCostoClientiNonRinnovabili", new object[] {
                        pw,
                        clienteID}, this.GetCostoClientiNonRinnovabiliOperationCompleted, userState);
        }
        
        private void OnGetCostoClientiNonRinnovabiliOperationCompleted(object arg) {
            if ((this.GetCostoClientiNonRinnovabiliCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetCostoClientiNonRinnovabiliCompleted(this, new GetCostoClientiNonRinnovabiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AggiornaScadenzaSoftware", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool AggiornaScadenzaSoftware(string pw, int clienteID, int softwareID, string newD) {
            object[] results = this.Invoke("AggiornaScadenzaSoftware", new object[] {
                        pw,
                        clienteID,
                        softwareID,
                        newD});
            return ((bool)(results[0]));
        }
        
        public void AggiornaScadenzaSoftwareAsync(string pw, int clienteID, int softwareID, string newD) {
            this.AggiornaScadenzaSoftwareAsync(pw, clienteID, softwareID, newD, null);
        }
        
        public void AggiornaScadenzaSoftwareAsync(string pw, int clienteID, int softwareID, string newD, object userState) {
            if ((this.AggiornaScadenzaSoftwareOperationCompleted == null)) {
                this.AggiornaScadenzaSoftwareOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAggiornaScadenzaSoftwareOperationCompleted);
            }
            this.InvokeAsync("AggiornaScadenzaSoftware", new object[] {
                        pw,
                        clienteID,
                        softwareID,
                        newD}, this.AggiornaScadenzaSoftwareOperationCompleted, userState);
        }
        
        private void OnAggiornaScadenzaSoftwareOperationCompleted(object arg) {
            if ((this.AggiornaScadenzaSoftwareCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AggiornaScadenzaSoftwareCompleted(this, new AggiornaScadenzaSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AggiornaTipoLicenzaSoftware", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public bool AggiornaTipoLicenzaSoftware(string pw, int clienteID, int softwareID, string TipoLicenza) {
            object[] results = this.Invoke("AggiornaTipoLicenzaSoftware", new object[] {
                        pw,
                        clienteID,
                        softwareID,
                        TipoLicenza});
            return ((bool)(results[0]));
        }
        
        public void AggiornaTipoLicenzaSoftwareAsync(string pw, int clienteID, int softwareID, string TipoLicenza) {
            this.AggiornaTipoLicenzaSoftwareAsync(pw, clienteID, softwareID, TipoLicenza, null);
        }
        
        public void AggiornaTipoLicenzaSoftwareAsync(string pw, int clienteID, int softwareID, string TipoLicenza, object userState) {
            if ((this.AggiornaTipoLicenzaSoftwareOperationCompleted == null)) {
                this.AggiornaTipoLicenzaSoftwareOperationCompleted = new System.Threading.SendOrPostCallback(this.OnAggiornaTipoLicenzaSoftwareOperationCompleted);
            }
            this.InvokeAsync("AggiornaTipoLicenzaSoftware", new object[] {
                        pw,
                        clienteID,
                        softwareID,
                        TipoLicenza}, this.AggiornaTipoLicenzaSoftwareOperationCompleted, userState);
        }
        
        private void OnAggiornaTipoLicenzaSoftwareOperationCompleted(object arg) {
            if ((this.AggiornaTipoLicenzaSoftwareCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.AggiornaTipoLicenzaSoftwareCompleted(this, new AggiornaTipoLicenzaSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetElencoSoftware", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetElencoSoftware(string pw, int clienteID, TipoStatoSoftware tipo) {
            object[] results = this.Invoke("GetElencoSoftware", new object[] {
                        pw,
                        clienteID,
                        tipo});
            return ((System.Data.DataTable)(results[0]));
        }
        
        public void GetElencoSoftwareAsync(string pw, int clienteID, TipoStatoSoftware tipo) {
            this.GetElencoSoftwareAsync(pw, clienteID, tipo, null);
        }
        
        public void GetElencoSoftwareAsync(string pw, int clienteID, TipoStatoSoftware tipo, object userState) {
            if ((this.GetElencoSoftwareOperationCompleted == null)) {
                this.GetElencoSoftwareOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetElencoSoftwareOperationCompleted);
            }
            this.InvokeAsync("GetElencoSoftware", new object[] {
                        pw,
                        clienteID,
                        tipo}, this.GetElencoSoftwareOperationCompleted, userState);
        }
        
        private void OnGetElencoSoftwareOperationCompleted(object arg) {
            if ((this.GetElencoSoftwareCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetElencoSoftwareCompleted(this, new GetElencoSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TrasferisciLicenzeOrdine", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int TrasferisciLicenzeOrdine(string pw, int liv, int ordineID, int nuovoClienteID, int operatoreID) {
            object[] results = this.Invoke("TrasferisciLicenzeOrdine", new object[] {
                        pw,
                        liv,
                        ordineID,
                        nuovoClienteID,
                        operatoreID});
            return ((int)(results[0]));
        }
        
        public void TrasferisciLicenzeOrdineAsync(string pw, int liv, int ordineID, int nuovoClienteID, int operatoreID) {
            this.TrasferisciLicenzeOrdineAsync(pw, liv, ordineID, nuovoClienteID, operatoreID, null);
        }
        
        public void TrasferisciLicenzeOrdineAsync(string pw, int liv, int ordineID, int nuovoClienteID, int operatoreID, object userState) {
            if ((this.TrasferisciLicenzeOrdineOperationCompleted == null)) {
                this.TrasferisciLicenzeOrdineOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTrasferisciLicenzeOrdineOperationCompleted);
            }
            this.InvokeAsync("TrasferisciLicenzeOrdine", new object[] {
                        pw,
                        liv,
                        ordineID,
                        nuovoClienteID,
                        operatoreID}, this.TrasferisciLicenzeOrdineOperationCompleted, userState);
        }
        
        private void OnTrasferisciLicenzeOrdineOperationCompleted(object arg) {
            if ((this.TrasferisciLicenzeOrdineCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TrasferisciLicenzeOrdineCompleted(this, new TrasferisciLicenzeOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UltimaVersioneSoftware", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int UltimaVersioneSoftware(int swId) {
            object[] results = this.Invoke("UltimaVersioneSoftware", new object[] {
                        swId});
            return ((int)(results[0]));
        }
        
        public void UltimaVersioneSoftwareAsync(int swId) {
            this.UltimaVersioneSoftwareAsync(swId, null);
        }
        
        public void UltimaVersioneSoftwareAsync(int swId, object userState) {
            if ((this.UltimaVersioneSoftwareOperationCompleted == null)) {
                this.UltimaVersioneSoftwareOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUltimaVersioneSoftwareOperationCompleted);
            }
            this.InvokeAsync("UltimaVersioneSoftware", new object[] {
                        swId}, this.UltimaVersioneSoftwareOperationCompleted, userState);
        }
        
        private void OnUltimaVersioneSoftwareOperationCompleted(object arg) {
            if ((this.UltimaVersioneSoftwareCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UltimaVersioneSoftwareCompleted(this, new UltimaVersioneSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateSoftware", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void UpdateSoftware(string pw, int ProdottoID, string Nome, System.DateTime UltimoAggiornamento, int CategoriaID, int Ver_major, int Ver_minor, int Ver_build, int Ver_revision, string UrlDownload, string UrlUpdate, bool novità) {
            this.Invoke("UpdateSoftware", new object[] {
                        pw,
                        ProdottoID,
                        Nome,
                        UltimoAggiornamento,
                        CategoriaID,
                        Ver_major,
                        Ver_minor,
                        Ver_build,
                        Ver_revision,
                        UrlDownload,
                        UrlUpdate,
                        novità});
        }
        
        public void UpdateSoftwareAsync(string pw, int ProdottoID, string Nome, System.DateTime UltimoAggiornamento, int CategoriaID, int Ver_major, int Ver_minor, int Ver_build, int Ver_revision, string UrlDownload, string UrlUpdate, bool novità) {
            this.UpdateSoftwareAsync(pw, ProdottoID, Nome, UltimoAggiornamento, CategoriaID, Ver_major, Ver_minor, Ver_build, Ver_revision, UrlDownload, UrlUpdate, novità, null);
        }
        
        public void UpdateSoftwareAsync(string pw, int ProdottoID, string Nome, System.DateTime UltimoAggiornamento, int CategoriaID, int Ver_major, int Ver_minor, int Ver_build, int Ver_revision, string UrlDownload, string UrlUpdate, bool novità, object userState) {
            if ((this.UpdateSoftwareOperationCompleted == null)) {
                this.UpdateSoftwareOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateSoftwareOperationCompleted);
            }
            this.InvokeAsync("UpdateSoftware", new object[] {
                        pw,
                        ProdottoID,
                        Nome,
                        UltimoAggiornamento,
                        CategoriaID,
                        Ver_major,
                        Ver_minor,
                        Ver_build,
                        Ver_revision,
                        UrlDownload,
                        UrlUpdate,
                        novità}, this.UpdateSoftwareOperationCompleted, userState);
        }
        
        private void OnUpdateSoftwareOperationCompleted(object arg) {
            if ((this.UpdateSoftwareCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateSoftwareCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateSoftwareLang", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void UpdateSoftwareLang(string pw, int softwareID, int linguaID, string alias, string descrizione, string linkManuale) {
            this.Invoke("UpdateSoftwareLang", new object[] {
                        pw,
                        softwareID,
                        linguaID,
                        alias,
                        descrizione,
                        linkManuale});
        }
        
        public void UpdateSoftwareLangAsync(string pw, int softwareID, int linguaID, string alias, string descrizione, string linkManuale) {
            this.UpdateSoftwareLangAsync(pw, softwareID, linguaID, alias, descrizione, linkManuale, null);
        }
        
        public void UpdateSoftwareLangAsync(string pw, int softwareID, int linguaID, string alias, string descrizione, string linkManuale, object userState) {
            if ((this.UpdateSoftwareLangOperationCompleted == null)) {
                this.UpdateSoftwareLangOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateSoftwareLangOperationCompleted);
            }
            this.InvokeAsync("UpdateSoftwareLang", new object[] {
                        pw,
                        softwareID,
                        linguaID,
                        alias,
                        descrizione,
                        linkManuale}, this.UpdateSoftwareLangOperationCompleted, userState);
        }
        
        private void OnUpdateSoftwareLangOperationCompleted(object arg) {
            if ((this.UpdateSoftwareLangCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateSoftwareLangCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateListino", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void UpdateListino(string pw, int ArticoloID, decimal prezzo, double sconto, System.DateTime scadenzaSconto, double scontoAcqMultipli, bool attivo, bool ordinabile, bool visibileSito, bool internazionale) {
            this.Invoke("UpdateListino", new object[] {
                        pw,
                        ArticoloID,
                        prezzo,
                        sconto,
                        scadenzaSconto,
                        scontoAcqMultipli,
                        attivo,
                        ordinabile,
                        visibileSito,
                        internazionale});
        }
        
        public void UpdateListinoAsync(string pw, int ArticoloID, decimal prezzo, double sconto, System.DateTime scadenzaSconto, double scontoAcqMultipli, bool attivo, bool ordinabile, bool visibileSito, bool internazionale) {
            this.UpdateListinoAsync(pw, ArticoloID, prezzo, sconto, scadenzaSconto, scontoAcqMultipli, attivo, ordinabile, visibileSito, internazionale, null);
        }
        
        public void UpdateListinoAsync(string pw, int ArticoloID, decimal prezzo, double sconto, System.DateTime scadenzaSconto, double scontoAcqMultipli, bool attivo, bool ordinabile, bool visibileSito, bool internazionale, object userState) {
            if ((this.UpdateListinoOperationCompleted == null)) {
                this.UpdateListinoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnUpdateListinoOperationCompleted);
            }
            this.InvokeAsync("UpdateListino", new object[] {
                        pw,
                        ArticoloID,
                        prezzo,
                        sconto,
                        scadenzaSconto,
                        scontoAcqMultipli,
                        attivo,
                        ordinabile,
                        visibileSito,
                        internazionale}, this.UpdateListinoOperationCompleted, userState);
        }
        
        private void OnUpdateListinoOperationCompleted(object arg) {
            if ((this.UpdateListinoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.UpdateListinoCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddListinoModuli", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public void AddListinoModuli(string pw, int moduloID, int articoloID, double prezzo, string descrIT, string descrEN, string descrES, string descrFR, string descrRO) {
            this.Invoke("AddListinoModuli", new object[] {
                        pw,
                        moduloID,
                        articoloID,
                        prezzo,
                        descrIT,
                        descrEN,
                        descrES,
                        descrFR,
                        descrRO});
        }
        
        public void AddListinoModuliAsync(string pw, int moduloID, int articoloID, double prezzo, string descrIT, string descrEN, string descrES, string descrFR, string descrRO) {
            this.AddListinoModuliAsync(pw, moduloID, articoloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO, null);
        }
    }
}
