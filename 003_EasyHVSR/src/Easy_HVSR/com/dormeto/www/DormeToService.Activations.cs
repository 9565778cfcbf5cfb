namespace Easy_HVSR.com.dormeto.www {
    using System.Diagnostics;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.Data;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="DormeToServiceSoap", Namespace="http://www.dormeto.biz/")]
    public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {

        public event AddFaqCompletedEventHandler AddFaqCompleted;
        
        public event UpdateFaqCompletedEventHandler UpdateFaqCompleted;
        
        public event DeleteFaqCompletedEventHandler DeleteFaqCompleted;
        
        public event GetFaqCompletedEventHandler GetFaqCompleted;
        
        public event TicketGetElencoCompletedEventHandler TicketGetElencoCompleted;
        
        public event TicketGetElencoUtenteCompletedEventHandler TicketGetElencoUtenteCompleted;
        
        public event TicketGetElencoDettaglioUtenteCompletedEventHandler TicketGetElencoDettaglioUtenteCompleted;
        
        public event TicketNewCompletedEventHandler TicketNewCompleted;
        
        public event TicketAppendIssueCompletedEventHandler TicketAppendIssueCompleted;
        
        public event TicketAppendAnswerCompletedEventHandler TicketAppendAnswerCompleted;
        
        public event TicketChangeStateCompletedEventHandler TicketChangeStateCompleted;
        
        public event TicketChangeVisibilityCompletedEventHandler TicketChangeVisibilityCompleted;
        
        public event TicketIsPubblicoCompletedEventHandler TicketIsPubblicoCompleted;
        
        public event TicketCloseCompletedEventHandler TicketCloseCompleted;
        
        public event TicketDeleteCompletedEventHandler TicketDeleteCompleted;
        
        public event IsTicketGenerabileCompletedEventHandler IsTicketGenerabileCompleted;
        
        public event IsTicketGenerabile2CompletedEventHandler IsTicketGenerabile2Completed;
        
        public event GetPrimoSoftwareAttivoClienteCompletedEventHandler GetPrimoSoftwareAttivoClienteCompleted;
        
        public event TicketMainUpdateCompletedEventHandler TicketMainUpdateCompleted;
        
        public event TicketDetailUpdateCompletedEventHandler TicketDetailUpdateCompleted;
        
        public event TicketDetailDeleteCompletedEventHandler TicketDetailDeleteCompleted;
        
        public event AddFeedbackCompletedEventHandler AddFeedbackCompleted;
        
        public event SetFeedbackPrivatoCompletedEventHandler SetFeedbackPrivatoCompleted;
        
        public event GetDatiProgrammiCompletedEventHandler GetDatiProgrammiCompleted;
        
        public event NotificaDatiAccountCompletedEventHandler NotificaDatiAccountCompleted;
        
        public event GetVersioneAutoupdateCompletedEventHandler GetVersioneAutoupdateCompleted;
        
        public event IsSoftwareScaricabileCompletedEventHandler IsSoftwareScaricabileCompleted;
        
        public event IsClienteAggiornamentoCompletedEventHandler IsClienteAggiornamentoCompleted;
        
        public event GetEmailsItaCompletedEventHandler GetEmailsItaCompleted;
        
        public event GetRecapitiLinguaCompletedEventHandler GetRecapitiLinguaCompleted;
        
        public event SendContactCompletedEventHandler SendContactCompleted;
        
        public event GetElencoCollaboratoriCompletedEventHandler GetElencoCollaboratoriCompleted;
        
        public event GetElencoCollaboratoriPerTipoCompletedEventHandler GetElencoCollaboratoriPerTipoCompleted;
        
        public event GetDatiCollaboratoriCompletedEventHandler GetDatiCollaboratoriCompleted;
        
        public event GetDatiCollaboratoriValutazioniCompletedEventHandler GetDatiCollaboratoriValutazioniCompleted;
        
        public event GetOrdiniCollaboratoriCompletedEventHandler GetOrdiniCollaboratoriCompleted;
        
        public event AddOrdinePagatoCollabCompletedEventHandler AddOrdinePagatoCollabCompleted;
        
        public event ImportoMaturatoCollabCompletedEventHandler ImportoMaturatoCollabCompleted;
        
        public event AzzeraPagamentiCollabCompletedEventHandler AzzeraPagamentiCollabCompleted;
        
        public event GetUltimoPagamentoCollabCompletedEventHandler GetUltimoPagamentoCollabCompleted;
        
        public event AddOrdineRivCollabCompletedEventHandler AddOrdineRivCollabCompleted;
        
        public event QueryOrdineRivCollabCompletedEventHandler QueryOrdineRivCollabCompleted;
        
        public event DeleteOrdineRivCollabCompletedEventHandler DeleteOrdineRivCollabCompleted;
        
        public event AddPartecipanteFormazioneCompletedEventHandler AddPartecipanteFormazioneCompleted;
        
        public event DeletePartecipanteFormazioneCompletedEventHandler DeletePartecipanteFormazioneCompleted;
        
        public event IsIscrittoFormazioneCompletedEventHandler IsIscrittoFormazioneCompleted;
        
        public event FormazionePostiRimanentiCompletedEventHandler FormazionePostiRimanentiCompleted;
        
        public event GetPartecipantiFormazioneCompletedEventHandler GetPartecipantiFormazioneCompleted;
        
        public event AddFormazioneCompletedEventHandler AddFormazioneCompleted;
        
        public event UpdateFormazioneCompletedEventHandler UpdateFormazioneCompleted;
        
        public event SetClienteOperatoreCompletedEventHandler SetClienteOperatoreCompleted;
        
        public event GetLanguageForNationCompletedEventHandler GetLanguageForNationCompleted;
        
        public event IsClienteOperatoreCompletedEventHandler IsClienteOperatoreCompleted;
        
        public event IsOrdineOperatoreCompletedEventHandler IsOrdineOperatoreCompleted;
        
        public event GetOperatoreClienteCompletedEventHandler GetOperatoreClienteCompleted;
        
        public event GetLivelloOperatoreCompletedEventHandler GetLivelloOperatoreCompleted;
        
        public event GetDatiCLienteCompletedEventHandler GetDatiCLienteCompleted;
        
        public event RegisterCompletedEventHandler RegisterCompleted;
        
        public event GetVersioneSoftwareAttivabileCompletedEventHandler GetVersioneSoftwareAttivabileCompleted;
        
        public event UnRegisterCompletedEventHandler UnRegisterCompleted;
        
        public event CreateRegistrationCodeCompletedEventHandler CreateRegistrationCodeCompleted;
        
        public event CreateMultipleRegistrationCodeCompletedEventHandler CreateMultipleRegistrationCodeCompleted;
        
        public event GetIntestazioneLicenzaCompletedEventHandler GetIntestazioneLicenzaCompleted;
        
        public event SetHardKeyCompletedEventHandler SetHardKeyCompleted;
        
        public event SetHardKey2CompletedEventHandler SetHardKey2Completed;
        
        public event CheckHardKeyCompletedEventHandler CheckHardKeyCompleted;
        
        public event CheckHardKey2CompletedEventHandler CheckHardKey2Completed;
        
        public event ResetHardKeyCompletedEventHandler ResetHardKeyCompleted;
        
        public event UploadRUFileCompletedEventHandler UploadRUFileCompleted;
        
        public event GetInfoLicenzeCompletedEventHandler GetInfoLicenzeCompleted;
        
        public event GetUtilizziImpropriCompletedEventHandler GetUtilizziImpropriCompleted;
        
        public event IsClienteSenzaAttivazioniCompletedEventHandler IsClienteSenzaAttivazioniCompleted;
        
        public event LicenseExistsCompletedEventHandler LicenseExistsCompleted;
        
        public event CreaContrattoLicenzaCompletedEventHandler CreaContrattoLicenzaCompleted;
        
        public event InviaContrattoCompletedEventHandler InviaContrattoCompleted;
        
        public event SetSoftwareTempoCompletedEventHandler SetSoftwareTempoCompleted;
        
        public event IsLicenzaTempoCompletedEventHandler IsLicenzaTempoCompleted;
        
        public event GetVersioneLicenzaCompletedEventHandler GetVersioneLicenzaCompleted;
        
        public event GetScadenzaLicenzaTempoCompletedEventHandler GetScadenzaLicenzaTempoCompleted;
        
        public event DeleteLicenzaTempoCompletedEventHandler DeleteLicenzaTempoCompleted;
        
        public event GetElencoSoftwareClienteCompletedEventHandler GetElencoSoftwareClienteCompleted;
        
        public event AddNewsCompletedEventHandler AddNewsCompleted;
        
        public event UpdateNewsCompletedEventHandler UpdateNewsCompleted;
        
        public event DeleteNewsCompletedEventHandler DeleteNewsCompleted;
        
        public event AddComunicatoCompletedEventHandler AddComunicatoCompleted;
        
        public event UpdateComunicatoCompletedEventHandler UpdateComunicatoCompleted;
        
        public event DeleteComunicatoCompletedEventHandler DeleteComunicatoCompleted;
        
        public event Scheduled_HourlyCompletedEventHandler Scheduled_HourlyCompleted;
        
        public event Scheduled_DailyCompletedEventHandler Scheduled_DailyCompleted;
        
        public event Scheduled_WeeklyCompletedEventHandler Scheduled_WeeklyCompleted;
        
        public event Scheduled_MonthlyCompletedEventHandler Scheduled_MonthlyCompleted;
        
        public event AddUsoSoftwareCompletedEventHandler AddUsoSoftwareCompleted;
        
        public event AddProvinceCompletedEventHandler AddProvinceCompleted;
        
        public event AddComuniCompletedEventHandler AddComuniCompleted;
        
        public event AddNazioniCompletedEventHandler AddNazioniCompleted;
        
        public event SendMailTipCompletedEventHandler SendMailTipCompleted;
        
        public event GetLinguaCliente2CompletedEventHandler GetLinguaCliente2Completed;
        
        public event RichiestaAssistenzaCompletedEventHandler RichiestaAssistenzaCompleted;
        
        public event AddLogPublicCompletedEventHandler AddLogPublicCompleted;
        
        public event GetNewsCompletedEventHandler GetNewsCompleted;
        
        public event SetStatoAccountCompletedEventHandler SetStatoAccountCompleted;
        
        public event IsAccountAttivoCompletedEventHandler IsAccountAttivoCompleted;
        
        public event IsAccountEsistenteCompletedEventHandler IsAccountEsistenteCompleted;
        
        public event IsUserIDEsistenteCompletedEventHandler IsUserIDEsistenteCompleted;
        
        public event IsAccountValidoCompletedEventHandler IsAccountValidoCompleted;
        
        public event InviaEmailAttivazioneAccountCompletedEventHandler InviaEmailAttivazioneAccountCompleted;
        
        public event InviaEmailConfermaAttivazioneAccountCompletedEventHandler InviaEmailConfermaAttivazioneAccountCompleted;
        
        public event GetAccountCompletedEventHandler GetAccountCompleted;
        
        public event UpdateAccountInfoCompletedEventHandler UpdateAccountInfoCompleted;

        public event UpdateAccountPasswordCompletedEventHandler UpdateAccountPasswordCompleted;

        public event GetUserIDFromAccountCompletedEventHandler GetUserIDFromAccountCompleted;

        public event GetUserIDExternalCompletedEventHandler GetUserIDExternalCompleted;

        public event InviaEmailCredenzialiCompletedEventHandler InviaEmailCredenzialiCompleted;

        public event SetContatoreCompletedEventHandler SetContatoreCompleted;

        public event ResetContatoriCompletedEventHandler ResetContatoriCompleted;

        public event IscrizioneNewsletterCompletedEventHandler IscrizioneNewsletterCompleted;

        public event RimozioneNewsletterCompletedEventHandler RimozioneNewsletterCompleted;

        public event IsIscrittoNewsletterCompletedEventHandler IsIscrittoNewsletterCompleted;

        public event IscrittiNewsletterCompletedEventHandler IscrittiNewsletterCompleted;

        public event InvioNewsLetterCompletedEventHandler InvioNewsLetterCompleted;

        public event GetRiepilogoDatiRinnoviCompletedEventHandler GetRiepilogoDatiRinnoviCompleted;

        public event AddRinnovoCompletedEventHandler AddRinnovoCompleted;

        public event AddRinnovo2CompletedEventHandler AddRinnovo2Completed;

        public event GetOpzioniRinnoviCompletedEventHandler GetOpzioniRinnoviCompleted;

        public event ModificaStatoRinnovoCompletedEventHandler ModificaStatoRinnovoCompleted;

        public event GetListaClientiLicenzeScaduteCompletedEventHandler GetListaClientiLicenzeScaduteCompleted;

        public event GetCostoClientiNonRinnovabiliCompletedEventHandler GetCostoClientiNonRinnovabiliCompleted;

        public event AggiornaScadenzaSoftwareCompletedEventHandler AggiornaScadenzaSoftwareCompleted;

        public event AggiornaTipoLicenzaSoftwareCompletedEventHandler AggiornaTipoLicenzaSoftwareCompleted;

        public event GetElencoSoftwareCompletedEventHandler GetElencoSoftwareCompleted;

        public event TrasferisciLicenzeOrdineCompletedEventHandler TrasferisciLicenzeOrdineCompleted;

        public event UltimaVersioneSoftwareCompletedEventHandler UltimaVersioneSoftwareCompleted;

        public event UpdateSoftwareCompletedEventHandler UpdateSoftwareCompleted;

        public event UpdateSoftwareLangCompletedEventHandler UpdateSoftwareLangCompleted;

        public event UpdateListinoCompletedEventHandler UpdateListinoCompleted;

        public event AddListinoModuliCompletedEventHandler AddListinoModuliCompleted;

        public event UpdateListinoModuliCompletedEventHandler UpdateListinoModuliCompleted;

        public event CodiceModuloDisponibileCompletedEventHandler CodiceModuloDisponibileCompleted;

        public event UpdateScontoSingoliListinoCompletedEventHandler UpdateScontoSingoliListinoCompleted;

        public event UpdateListinoPacchettiCompletedEventHandler UpdateListinoPacchettiCompleted;

        public event UpdateScontoPacchettiListinoCompletedEventHandler UpdateScontoPacchettiListinoCompleted;

        public event DeleteArticoloCompletedEventHandler DeleteArticoloCompleted;

        public event CreaPacchettoSoftwareCompletedEventHandler CreaPacchettoSoftwareCompleted;

        public event AddChangeLogCompletedEventHandler AddChangeLogCompleted;

        public event UpdateChangeLogCompletedEventHandler UpdateChangeLogCompleted;

        public event DeleteChangeLogCompletedEventHandler DeleteChangeLogCompleted;

        public event AddChangeLogDetailCompletedEventHandler AddChangeLogDetailCompleted;

        public event UpdateChangeLogDetailCompletedEventHandler UpdateChangeLogDetailCompleted;

        public event DeleteChangeLogDetailCompletedEventHandler DeleteChangeLogDetailCompleted;

        public event SetKeyCompletedEventHandler SetKeyCompleted;

        public event GetKeyCompletedEventHandler GetKeyCompleted;

        public event GetKey3CompletedEventHandler GetKey3Completed;

        public event SendPassportCompletedEventHandler SendPassportCompleted;

        public event CreaActivationSetupCompletedEventHandler CreaActivationSetupCompleted;

        public event GetActivationPathCompletedEventHandler GetActivationPathCompleted;

        public event GetRelativeActivationPathCompletedEventHandler GetRelativeActivationPathCompleted;

        public event AssemblaGsSentryCompletedEventHandler AssemblaGsSentryCompleted;

        public event RemoveAllSetupActivationCompletedEventHandler RemoveAllSetupActivationCompleted;

        public event HasHardwareKeyCompletedEventHandler HasHardwareKeyCompleted;

        public event HasHardwareKeyTypeCompletedEventHandler HasHardwareKeyTypeCompleted;

        public event GetListaSoftwareHardKeyCompletedEventHandler GetListaSoftwareHardKeyCompleted;

        public event ElencoSoftwareAcquistatiCompletedEventHandler ElencoSoftwareAcquistatiCompleted;

        public event ElencoModuliAcquistatiCompletedEventHandler ElencoModuliAcquistatiCompleted;

        public event GetTabellaModuliAcquistatiCompletedEventHandler GetTabellaModuliAcquistatiCompleted;

        public event EliminaModuloCompletedEventHandler EliminaModuloCompleted;

        public event AggiungiModuloCompletedEventHandler AggiungiModuloCompleted;

        public event ElencoModuliAcquistabiliCompletedEventHandler ElencoModuliAcquistabiliCompleted;

        public event ElencoSoftwareEspandibiliCompletedEventHandler ElencoSoftwareEspandibiliCompleted;

        public event ElencoModuliAcquistatiSoftwareCompletedEventHandler ElencoModuliAcquistatiSoftwareCompleted;

        public event ContaLicenzeRilasciateCompletedEventHandler ContaLicenzeRilasciateCompleted;

        public event GetMaxCambiLicenzeCompletedEventHandler GetMaxCambiLicenzeCompleted;

        public event BloccaPCCompletedEventHandler BloccaPCCompleted;

        public event SbloccaPCCompletedEventHandler SbloccaPCCompleted;

        public event ImpostaUltimaVersioneCompletedEventHandler ImpostaUltimaVersioneCompleted;

        public event RichiestaAttivazioneCompletedEventHandler RichiestaAttivazioneCompleted;

        public event TestRichiestaAttivazioneCompletedEventHandler TestRichiestaAttivazioneCompleted;

        public event GetStatoAttivazioneCompletedEventHandler GetStatoAttivazioneCompleted;

        public event GetHardKeysCompletedEventHandler GetHardKeysCompleted;

        public event DeleteOrdiniApertiClienteCompletedEventHandler DeleteOrdiniApertiClienteCompleted;

        public event UpdateOrdineCompletedEventHandler UpdateOrdineCompleted;

        public event TrasformaPreventivoCompletedEventHandler TrasformaPreventivoCompleted;

        public event IncrementoStatoOrdineCompletedEventHandler IncrementoStatoOrdineCompleted;

        public event GetDettaglioOrdineCompletedEventHandler GetDettaglioOrdineCompleted;

        public event CountArticoliOrdineCompletedEventHandler CountArticoliOrdineCompleted;

        public event ChiaviHWSingoleOrdinabiliCompletedEventHandler ChiaviHWSingoleOrdinabiliCompleted;

        public event ChiaviHWReteOrdinabiliCompletedEventHandler ChiaviHWReteOrdinabiliCompleted;

        public event AddArticoloOrdineCompletedEventHandler AddArticoloOrdineCompleted;

        public event AddArticoloOrdine2CompletedEventHandler AddArticoloOrdine2Completed;

        public event AddArticoloModuloCompletedEventHandler AddArticoloModuloCompleted;

        public event GetDettaglioOrdineModuliCompletedEventHandler GetDettaglioOrdineModuliCompleted;

        public event DeleteDettaglioOrdineModuliCompletedEventHandler DeleteDettaglioOrdineModuliCompleted;

        public event DeleteDettaglioOrdineModuloCompletedEventHandler DeleteDettaglioOrdineModuloCompleted;

        public event IsArticoloOrdinabileCompletedEventHandler IsArticoloOrdinabileCompleted;

        public event UpdateArticoloOrdineCompletedEventHandler UpdateArticoloOrdineCompleted;

        public event UpdateArticoloOrdine2CompletedEventHandler UpdateArticoloOrdine2Completed;

        public event IsArticoloPresenteCompletedEventHandler IsArticoloPresenteCompleted;

        public event QuantitàOrdinataCompletedEventHandler QuantitàOrdinataCompleted;

        public event AggiornaOrdineCompletedEventHandler AggiornaOrdineCompleted;

        public event ImpostaScontoArticoliMultipliCompletedEventHandler ImpostaScontoArticoliMultipliCompleted;

        public event DeleteArticoloOrdineCompletedEventHandler DeleteArticoloOrdineCompleted;

        public event DeleteAllArticoliOrdineCompletedEventHandler DeleteAllArticoliOrdineCompleted;

        public event ImportoTotaleArticoliOrdineCompletedEventHandler ImportoTotaleArticoliOrdineCompleted;

        public event SpedizioneRichiestaCompletedEventHandler SpedizioneRichiestaCompleted;

        public event GetRiepilogoOrdineCompletedEventHandler GetRiepilogoOrdineCompleted;

        public event IndirizzoDefinitoCompletedEventHandler IndirizzoDefinitoCompleted;

        public event AddPreventivoCompletedEventHandler AddPreventivoCompleted;

        public event AddPreventivo2CompletedEventHandler AddPreventivo2Completed;

        public event IsOrdineFatturatoCompletedEventHandler IsOrdineFatturatoCompleted;

        public event AddFatturaCompletedEventHandler AddFatturaCompleted;

        public event AddNotaDiCreditoCompletedEventHandler AddNotaDiCreditoCompleted;

        public event IsArticoloOrdinatoCompletedEventHandler IsArticoloOrdinatoCompleted;

        public event GetTotaleOrdineCompletedEventHandler GetTotaleOrdineCompleted;

        public event GetModoPagamentoOrdineCompletedEventHandler GetModoPagamentoOrdineCompleted;

        public event SellaServer2ServerCompletedEventHandler SellaServer2ServerCompleted;

        public event SellaRedirectCompletedEventHandler SellaRedirectCompleted;

        public event SellaRedirectSRLCompletedEventHandler SellaRedirectSRLCompleted;

        public event AddOtpCompletedEventHandler AddOtpCompleted;

        public event AddPromoCompletedEventHandler AddPromoCompleted;

        public event UpdatePromoCompletedEventHandler UpdatePromoCompleted;

        public event DeletePromoCompletedEventHandler DeletePromoCompleted;

        public event GetDettaglioCarrelloCompletedEventHandler GetDettaglioCarrelloCompleted;

        public event GetDettaglioModuliCarrelloCompletedEventHandler GetDettaglioModuliCarrelloCompleted;

        public event CreaCarrelloCompletedEventHandler CreaCarrelloCompleted;

        public event AddArticoloCarrelloCompletedEventHandler AddArticoloCarrelloCompleted;

        public event AddArticoloModuloCarrelloCompletedEventHandler AddArticoloModuloCarrelloCompleted;

        public event DeleteArticoloCarrelloCompletedEventHandler DeleteArticoloCarrelloCompleted;

        public event DeleteCarrelloCompletedEventHandler DeleteCarrelloCompleted;

        public event GetDocumentiCompletedEventHandler GetDocumentiCompleted;

        public event GetDocumentoCompletedEventHandler GetDocumentoCompleted;

        public event AddDocumentoCompletedEventHandler AddDocumentoCompleted;

        public event GetElencoDocumentiCompletedEventHandler GetElencoDocumentiCompleted;

        public event DeleteDocumentoCompletedEventHandler DeleteDocumentoCompleted;

        public event GetDocumentoIDCompletedEventHandler GetDocumentoIDCompleted;

        public event GetClienteFromDocumentoCompletedEventHandler GetClienteFromDocumentoCompleted;

        public event UpdateDocumentoCompletedEventHandler UpdateDocumentoCompleted;

        public event GetDurataTipoDocumentoCompletedEventHandler GetDurataTipoDocumentoCompleted;

        public event GetPercorsoDocumentiCompletedEventHandler GetPercorsoDocumentiCompleted;

        public event GetDocFilePathCompletedEventHandler GetDocFilePathCompleted;

        public event InviaDocumentoCompletedEventHandler InviaDocumentoCompleted;

        public event RiservaFatturaCompletedEventHandler RiservaFatturaCompleted;

        public event GetLimitiAnniFattureCompletedEventHandler GetLimitiAnniFattureCompleted;

        public event GetFattureCompletedEventHandler GetFattureCompleted;

        public event GetStatoRinnovoCompletedEventHandler GetStatoRinnovoCompleted;

        public event DataScadenzaRinnovoCompletedEventHandler DataScadenzaRinnovoCompleted;

        public event GetDatiRinnoviCompletedEventHandler GetDatiRinnoviCompleted;

        public event CheckConnectionCompletedEventHandler CheckConnectionCompleted;

        public event IsOrdineGrauitoCompletedEventHandler IsOrdineGrauitoCompleted;

        public event LoginCompletedEventHandler LoginCompleted;

        public event LogoutCompletedEventHandler LogoutCompleted;

        public event IsOperatoreConnessoCompletedEventHandler IsOperatoreConnessoCompleted;

        public event SetStatoConnessioneCompletedEventHandler SetStatoConnessioneCompleted;

        public event CheckMainPwdCompletedEventHandler CheckMainPwdCompleted;

        public event GetDatiConnessioniCompletedEventHandler GetDatiConnessioniCompleted;

        public event ReadDataSetCompletedEventHandler ReadDataSetCompleted;

        public event GetFullTableCompletedEventHandler GetFullTableCompleted;

        public event EmailUtentiCompletedEventHandler EmailUtentiCompleted;

        public event EmailContactCompletedEventHandler EmailContactCompleted;

        public event EmailNewsletterCompletedEventHandler EmailNewsletterCompleted;

        public event EmailAssistenzaCompletedEventHandler EmailAssistenzaCompleted;

        public event EmailRegistrazioneCompletedEventHandler EmailRegistrazioneCompleted;

        public event UpdateSettingCompletedEventHandler UpdateSettingCompleted;

        public event UpdateDormeToCompletedEventHandler UpdateDormeToCompleted;

        public event GetRegioniCompletedEventHandler GetRegioniCompleted;

        public event GetProvinceCompletedEventHandler GetProvinceCompleted;

        public event GetComuniCompletedEventHandler GetComuniCompleted;

        public event CercaComuniCompletedEventHandler CercaComuniCompleted;

        public event CercaComuniByCapCompletedEventHandler CercaComuniByCapCompleted;

        public event GetCapCompletedEventHandler GetCapCompleted;

        public event IsZonaPostaleCompletedEventHandler IsZonaPostaleCompleted;

        public event BloccoClienteCompletedEventHandler BloccoClienteCompleted;

        public event SbloccaClienteCompletedEventHandler SbloccaClienteCompleted;

        public event GetCredenzialiCliente2CompletedEventHandler GetCredenzialiCliente2Completed;

        public event GetClienteCompletedEventHandler GetClienteCompleted;

        public event CodiceClienteDisponibileCompletedEventHandler CodiceClienteDisponibileCompleted;

        public event AddClienteCompletedEventHandler AddClienteCompleted;

        public event AddClienteSenzaCodiceCompletedEventHandler AddClienteSenzaCodiceCompleted;

        public event UpdateClienteCompletedEventHandler UpdateClienteCompleted;

        public event GetListaClientiCompletedEventHandler GetListaClientiCompleted;

        public event GetListaClientiOperatoreCompletedEventHandler GetListaClientiOperatoreCompleted;

        public event DeleteClienteCompletedEventHandler DeleteClienteCompleted;

        public event IsClienteEliminabileCompletedEventHandler IsClienteEliminabileCompleted;

        public event IsClienteItalianoCompletedEventHandler IsClienteItalianoCompleted;

        public event InviaEmailClienteCompletedEventHandler InviaEmailClienteCompleted;

        public event GetClientiCompleannoCompletedEventHandler GetClientiCompleannoCompleted;

        public event AddIndirizzoCompletedEventHandler AddIndirizzoCompleted;

        public event GetIndirizziCompletedEventHandler GetIndirizziCompleted;

        public event GetIndirizziSinteticiCompletedEventHandler GetIndirizziSinteticiCompleted;

        public event UpdateIndirizzoCompletedEventHandler UpdateIndirizzoCompleted;

        public event DeleteIndirizzoCompletedEventHandler DeleteIndirizzoCompleted;

        public event TipiIndirizzoDisponibiliCompletedEventHandler TipiIndirizzoDisponibiliCompleted;

        public event GetLocalitàCompletaCompletedEventHandler GetLocalitàCompletaCompleted;

        public event GetRecapitiCompletedEventHandler GetRecapitiCompleted;

        public event GetRecapiti2CompletedEventHandler GetRecapiti2Completed;

        public event UpdateRecapitoCompletedEventHandler UpdateRecapitoCompleted;

        public event AddRecapitoCompletedEventHandler AddRecapitoCompleted;

        public event GetAccountExternalPassCompletedEventHandler GetAccountExternalPassCompleted;

        public event CreateAccountExternalCompletedEventHandler CreateAccountExternalCompleted;

        public event DeleteRecapitoCompletedEventHandler DeleteRecapitoCompleted;

        public event HasRecapitoCompletedEventHandler HasRecapitoCompleted;

        public event HasMobilePhoneCompletedEventHandler HasMobilePhoneCompleted;

        public event HasEmailCompletedEventHandler HasEmailCompleted;

        public event HasFaxCompletedEventHandler HasFaxCompleted;

        public event HasTelephoneCompletedEventHandler HasTelephoneCompleted;

        public event CercaClienteCompletedEventHandler CercaClienteCompleted;

        public event CercaClienteOperatoreCompletedEventHandler CercaClienteOperatoreCompleted;

        public event GetOrdineCompletedEventHandler GetOrdineCompleted;

        public event GetClienteFromOrdineCompletedEventHandler GetClienteFromOrdineCompleted;

        public event GetStatoOrdineCompletedEventHandler GetStatoOrdineCompleted;

        public event GetOrdiniCompletedEventHandler GetOrdiniCompleted;

        public event GetCodiceUltimoOrdineCompletedEventHandler GetCodiceUltimoOrdineCompleted;

        public event GetListaOrdiniCompletedEventHandler GetListaOrdiniCompleted;

        public event GetListaOrdiniOperatoriCompletedEventHandler GetListaOrdiniOperatoriCompleted;

        public event IsOrdineRinnovoCompletedEventHandler IsOrdineRinnovoCompleted;

        public event AddOrdineCompletedEventHandler AddOrdineCompleted;

        public event AddOrdineModuliCompletedEventHandler AddOrdineModuliCompleted;

        public event IsOrdineModuliCompletedEventHandler IsOrdineModuliCompleted;

        public event AddOrdineGratuitoCompletedEventHandler AddOrdineGratuitoCompleted;

        public event AddOrdineGratuito2CompletedEventHandler AddOrdineGratuito2Completed;

        public event DeleteOrdineCompletedEventHandler DeleteOrdineCompleted;
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetterziNumeri", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public int[] GetterziNumeri(string pw, int clienteID) {
            return ((int[])(this.Invoke("GetterziNumeri", new object[] {
                        pw,
                        clienteID})[0]));
        }
        
        /// <remarks/>
        public void GetterziNumeriAsync(string pw, int clienteID) {
            this.GetterziNumeriAsync(pw, clienteID, null);
        }
        
        /// <remarks/>
        public void GetterziNumeriAsync(string pw, int clienteID, object userState) {
            if ((this.GetterziNumeriOperationCompleted == null)) {
                this.GetterziNumeriOperationCompleted = new System.Threading.SendOrPostCallback(this.OnGetterziNumeriOperationCompleted);
            }
            this.InvokeAsync("GetterziNumeri", new object[] {
                        pw,
                        clienteID}, this.GetterziNumeriOperationCompleted, userState);
        }
        
        private void OnGetterziNumeriOperationCompleted(object arg) {
            if ((this.GetterziNumeriCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.GetterziNumeriCompleted(this, new GetterziNumeriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetAttivazioni", RequestNamespace="http://www.dormeto.biz/", ResponseNamespace="http://www.dormeto.biz/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public System.Data.DataTable GetAttivazioni(string pw, int clienteID) {
            return ((System.Data.DataTable)(this.Invoke("GetAttivazioni", new object[] { pw, clienteID })[0]));
        }
        
        /// <remarks/>
        public void GetAttivazioniAsync(string pw, int clienteID) {
            this.GetAttivazioniAsync(pw, clienteID, null);
        }
    }
}
