namespace Easy_HVSR.com.dormeto.www {

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Web.Services.WebServiceBindingAttribute(Name="DormeToServiceSoap", Namespace="http://www.dormeto.biz/")]
public partial class DormeToService : System.Web.Services.Protocols.SoapHttpClientProtocol {
    
    private System.Threading.SendOrPostCallback GetterziNumeriOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetAttivazioniOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteAttivazioneOperationCompleted;
    
    private System.Threading.SendOrPostCallback AttivazioneSoftwareDisponibileOperationCompleted;
    
    private System.Threading.SendOrPostCallback DisabilitaAttivazioneSWConChiaveHWOperationCompleted;
    
    private System.Threading.SendOrPostCallback AbilitaAttivazioneSWConChiaveHWOperationCompleted;
    
    private System.Threading.SendOrPostCallback EliminaChiaveHWOperationCompleted;
    
    private System.Threading.SendOrPostCallback InvioNewsLetterTestOperationCompleted;
    
    private System.Threading.SendOrPostCallback InvioNewsLetterSingleOperationCompleted;
    
    private System.Threading.SendOrPostCallback ReadHtmlPageOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteFormNewsletterDaElencoOperationCompleted;
    
    private System.Threading.SendOrPostCallback SetIscrizioneNewsletterClienteOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsClienteNewsletterOperationCompleted;
    
    private System.Threading.SendOrPostCallback ElencoDestinatariSmsOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddSmsOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddFaqOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateFaqOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteFaqOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetFaqOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketGetElencoOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketGetElencoUtenteOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketGetElencoDettaglioUtenteOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketNewOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketAppendIssueOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketAppendAnswerOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketChangeStateOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketChangeVisibilityOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketIsPubblicoOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketCloseOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketDeleteOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsTicketGenerabileOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsTicketGenerabile2OperationCompleted;
    
    private System.Threading.SendOrPostCallback GetPrimoSoftwareAttivoClienteOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketMainUpdateOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketDetailUpdateOperationCompleted;
    
    private System.Threading.SendOrPostCallback TicketDetailDeleteOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddFeedbackOperationCompleted;
    
    private System.Threading.SendOrPostCallback SetFeedbackPrivatoOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetDatiProgrammiOperationCompleted;
    
    private System.Threading.SendOrPostCallback NotificaDatiAccountOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetVersioneAutoupdateOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsSoftwareScaricabileOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsClienteAggiornamentoOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetEmailsItaOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetRecapitiLinguaOperationCompleted;
    
    private System.Threading.SendOrPostCallback SendContactOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetElencoCollaboratoriOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetElencoCollaboratoriPerTipoOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetDatiCollaboratoriOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetDatiCollaboratoriValutazioniOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetOrdiniCollaboratoriOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddOrdinePagatoCollabOperationCompleted;
    
    private System.Threading.SendOrPostCallback ImportoMaturatoCollabOperationCompleted;
    
    private System.Threading.SendOrPostCallback AzzeraPagamentiCollabOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetUltimoPagamentoCollabOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddOrdineRivCollabOperationCompleted;
    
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
    
    private System.Threading.SendOrPostCallback CreateRegistrationCodeOperationCompleted;
    
    private System.Threading.SendOrPostCallback CreateMultipleRegistrationCodeOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetIntestazioneLicenzaOperationCompleted;
    
    private System.Threading.SendOrPostCallback SetHardKeyOperationCompleted;
    
    private System.Threading.SendOrPostCallback SetHardKey2OperationCompleted;
    
    private System.Threading.SendOrPostCallback CheckHardKeyOperationCompleted;
    
    private System.Threading.SendOrPostCallback CheckHardKey2OperationCompleted;
    
    private System.Threading.SendOrPostCallback ResetHardKeyOperationCompleted;
    
    private System.Threading.SendOrPostCallback UploadRUFileOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetInfoLicenzeOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetUtilizziImpropriOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsClienteSenzaAttivazioniOperationCompleted;
    
    private System.Threading.SendOrPostCallback LicenseExistsOperationCompleted;
    
    private System.Threading.SendOrPostCallback CreaContrattoLicenzaOperationCompleted;
    
    private System.Threading.SendOrPostCallback InviaContrattoOperationCompleted;
    
    private System.Threading.SendOrPostCallback SetSoftwareTempoOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsLicenzaTempoOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetVersioneLicenzaOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetScadenzaLicenzaTempoOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteLicenzaTempoOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetElencoSoftwareClienteOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddNewsOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateNewsOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteNewsOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddComunicatoOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateComunicatoOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteComunicatoOperationCompleted;
    
    private System.Threading.SendOrPostCallback Scheduled_HourlyOperationCompleted;
    
    private System.Threading.SendOrPostCallback Scheduled_DailyOperationCompleted;
    
    private System.Threading.SendOrPostCallback Scheduled_WeeklyOperationCompleted;
    
    private System.Threading.SendOrPostCallback Scheduled_MonthlyOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddUsoSoftwareOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddProvinceOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddComuniOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddNazioniOperationCompleted;
    
    private System.Threading.SendOrPostCallback SendMailTipOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetLinguaCliente2OperationCompleted;
    
    private System.Threading.SendOrPostCallback RichiestaAssistenzaOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddLogPublicOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetNewsOperationCompleted;
    
    private System.Threading.SendOrPostCallback SetStatoAccountOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsAccountAttivoOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsAccountEsistenteOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsUserIDEsistenteOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsAccountValidoOperationCompleted;
    
    private System.Threading.SendOrPostCallback InviaEmailAttivazioneAccountOperationCompleted;
    
    private System.Threading.SendOrPostCallback InviaEmailConfermaAttivazioneAccountOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetAccountOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateAccountInfoOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateAccountPasswordOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetUserIDFromAccountOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetUserIDExternalOperationCompleted;
    
    private System.Threading.SendOrPostCallback InviaEmailCredenzialiOperationCompleted;
    
    private System.Threading.SendOrPostCallback SetContatoreOperationCompleted;
    
    private System.Threading.SendOrPostCallback ResetContatoriOperationCompleted;
    
    private System.Threading.SendOrPostCallback IscrizioneNewsletterOperationCompleted;
    
    private System.Threading.SendOrPostCallback RimozioneNewsletterOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsIscrittoNewsletterOperationCompleted;
    
    private System.Threading.SendOrPostCallback IscrittiNewsletterOperationCompleted;
    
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
    
    private System.Threading.SendOrPostCallback AddListinoModuliOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateListinoModuliOperationCompleted;
    
    private System.Threading.SendOrPostCallback CodiceModuloDisponibileOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateScontoSingoliListinoOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateListinoPacchettiOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateScontoPacchettiListinoOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteArticoloOperationCompleted;
    
    private System.Threading.SendOrPostCallback CreaPacchettoSoftwareOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddChangeLogOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateChangeLogOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteChangeLogOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddChangeLogDetailOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateChangeLogDetailOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteChangeLogDetailOperationCompleted;
    
    private System.Threading.SendOrPostCallback SetKeyOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetKeyOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetKey3OperationCompleted;
    
    private System.Threading.SendOrPostCallback SendPassportOperationCompleted;
    
    private System.Threading.SendOrPostCallback CreaActivationSetupOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetActivationPathOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetRelativeActivationPathOperationCompleted;
    
    private System.Threading.SendOrPostCallback AssemblaGsSentryOperationCompleted;
    
    private System.Threading.SendOrPostCallback RemoveAllSetupActivationOperationCompleted;
    
    private System.Threading.SendOrPostCallback HasHardwareKeyOperationCompleted;
    
    private System.Threading.SendOrPostCallback HasHardwareKeyTypeOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetListaSoftwareHardKeyOperationCompleted;
    
    private System.Threading.SendOrPostCallback ElencoSoftwareAcquistatiOperationCompleted;
    
    private System.Threading.SendOrPostCallback ElencoModuliAcquistatiOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetTabellaModuliAcquistatiOperationCompleted;
    
    private System.Threading.SendOrPostCallback EliminaModuloOperationCompleted;
    
    private System.Threading.SendOrPostCallback AggiungiModuloOperationCompleted;
    
    private System.Threading.SendOrPostCallback ElencoModuliAcquistabiliOperationCompleted;
    
    private System.Threading.SendOrPostCallback ElencoSoftwareEspandibiliOperationCompleted;
    
    private System.Threading.SendOrPostCallback ElencoModuliAcquistatiSoftwareOperationCompleted;
    
    private System.Threading.SendOrPostCallback ContaLicenzeRilasciateOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetMaxCambiLicenzeOperationCompleted;
    
    private System.Threading.SendOrPostCallback BloccaPCOperationCompleted;
    
    private System.Threading.SendOrPostCallback SbloccaPCOperationCompleted;
    
    private System.Threading.SendOrPostCallback ImpostaUltimaVersioneOperationCompleted;
    
    private System.Threading.SendOrPostCallback RichiestaAttivazioneOperationCompleted;
    
    private System.Threading.SendOrPostCallback TestRichiestaAttivazioneOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetStatoAttivazioneOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetHardKeysOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteOrdiniApertiClienteOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback TrasformaPreventivoOperationCompleted;
    
    private System.Threading.SendOrPostCallback IncrementoStatoOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetDettaglioOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback CountArticoliOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback ChiaviHWSingoleOrdinabiliOperationCompleted;
    
    private System.Threading.SendOrPostCallback ChiaviHWReteOrdinabiliOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddArticoloOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddArticoloOrdine2OperationCompleted;
    
    private System.Threading.SendOrPostCallback AddArticoloModuloOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetDettaglioOrdineModuliOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteDettaglioOrdineModuliOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteDettaglioOrdineModuloOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsArticoloOrdinabileOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateArticoloOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateArticoloOrdine2OperationCompleted;
    
    private System.Threading.SendOrPostCallback IsArticoloPresenteOperationCompleted;
    
    private System.Threading.SendOrPostCallback QuantitàOrdinataOperationCompleted;
    
    private System.Threading.SendOrPostCallback AggiornaOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback ImpostaScontoArticoliMultipliOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteArticoloOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteAllArticoliOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback ImportoTotaleArticoliOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback SpedizioneRichiestaOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetRiepilogoOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback IndirizzoDefinitoOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddPreventivoOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddPreventivo2OperationCompleted;
    
    private System.Threading.SendOrPostCallback IsOrdineFatturatoOperationCompleted;
    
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
    
    private System.Threading.SendOrPostCallback GetDocumentiOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetDocumentoOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddDocumentoOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetElencoDocumentiOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteDocumentoOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetDocumentoIDOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetClienteFromDocumentoOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateDocumentoOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetDurataTipoDocumentoOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetPercorsoDocumentiOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetDocFilePathOperationCompleted;
    
    private System.Threading.SendOrPostCallback InviaDocumentoOperationCompleted;
    
    private System.Threading.SendOrPostCallback RiservaFatturaOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetLimitiAnniFattureOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetFattureOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetStatoRinnovoOperationCompleted;
    
    private System.Threading.SendOrPostCallback DataScadenzaRinnovoOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetDatiRinnoviOperationCompleted;
    
    private System.Threading.SendOrPostCallback CheckConnectionOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsOrdineGrauitoOperationCompleted;
    
    private System.Threading.SendOrPostCallback LoginOperationCompleted;
    
    private System.Threading.SendOrPostCallback LogoutOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsOperatoreConnessoOperationCompleted;
    
    private System.Threading.SendOrPostCallback SetStatoConnessioneOperationCompleted;
    
    private System.Threading.SendOrPostCallback CheckMainPwdOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetDatiConnessioniOperationCompleted;
    
    private System.Threading.SendOrPostCallback ReadDataSetOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetFullTableOperationCompleted;
    
    private System.Threading.SendOrPostCallback EmailUtentiOperationCompleted;
    
    private System.Threading.SendOrPostCallback EmailContactOperationCompleted;
    
    private System.Threading.SendOrPostCallback EmailNewsletterOperationCompleted;
    
    private System.Threading.SendOrPostCallback EmailAssistenzaOperationCompleted;
    
    private System.Threading.SendOrPostCallback EmailRegistrazioneOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateSettingOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateDormeToOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetRegioniOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetProvinceOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetComuniOperationCompleted;
    
    private System.Threading.SendOrPostCallback CercaComuniOperationCompleted;
    
    private System.Threading.SendOrPostCallback CercaComuniByCapOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetCapOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsZonaPostaleOperationCompleted;
    
    private System.Threading.SendOrPostCallback BloccoClienteOperationCompleted;
    
    private System.Threading.SendOrPostCallback SbloccaClienteOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetCredenzialiCliente2OperationCompleted;
    
    private System.Threading.SendOrPostCallback GetClienteOperationCompleted;
    
    private System.Threading.SendOrPostCallback CodiceClienteDisponibileOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddClienteOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddClienteSenzaCodiceOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateClienteOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetListaClientiOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetListaClientiOperatoreOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteClienteOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsClienteEliminabileOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsClienteItalianoOperationCompleted;
    
    private System.Threading.SendOrPostCallback InviaEmailClienteOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetClientiCompleannoOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddIndirizzoOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetIndirizziOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetIndirizziSinteticiOperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateIndirizzoOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteIndirizzoOperationCompleted;
    
    private System.Threading.SendOrPostCallback TipiIndirizzoDisponibiliOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetLocalitàCompletaOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetRecapitiOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetRecapiti2OperationCompleted;
    
    private System.Threading.SendOrPostCallback UpdateRecapitoOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddRecapitoOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetAccountExternalPassOperationCompleted;
    
    private System.Threading.SendOrPostCallback CreateAccountExternalOperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteRecapitoOperationCompleted;
    
    private System.Threading.SendOrPostCallback HasRecapitoOperationCompleted;
    
    private System.Threading.SendOrPostCallback HasMobilePhoneOperationCompleted;
    
    private System.Threading.SendOrPostCallback HasEmailOperationCompleted;
    
    private System.Threading.SendOrPostCallback HasFaxOperationCompleted;
    
    private System.Threading.SendOrPostCallback HasTelephoneOperationCompleted;
    
    private System.Threading.SendOrPostCallback CercaClienteOperationCompleted;
    
    private System.Threading.SendOrPostCallback CercaClienteOperatoreOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetClienteFromOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetStatoOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetOrdiniOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetCodiceUltimoOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetListaOrdiniOperationCompleted;
    
    private System.Threading.SendOrPostCallback GetListaOrdiniOperatoriOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsOrdineRinnovoOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddOrdineOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddOrdineModuliOperationCompleted;
    
    private System.Threading.SendOrPostCallback IsOrdineModuliOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddOrdineGratuitoOperationCompleted;
    
    private System.Threading.SendOrPostCallback AddOrdineGratuito2OperationCompleted;
    
    private System.Threading.SendOrPostCallback DeleteOrdineOperationCompleted;
    
    private bool useDefaultCredentialsSetExplicitly;

    public DormeToService() {
        this.Url = Easy_HVSR.Properties.Settings.Default.EasyHVSR_com_dormeto_www_DormeToService;
        if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
            this.UseDefaultCredentials = true;
            this.useDefaultCredentialsSetExplicitly = false;
        }
        else {
            this.useDefaultCredentialsSetExplicitly = true;
        }
    }
    
    public new string Url {
        get {
            return base.Url;
        }
        set {
            if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                        && (this.useDefaultCredentialsSetExplicitly == false)) 
                        && (this.IsLocalFileSystemWebService(value) == false))) {
                base.UseDefaultCredentials = false;
            }
            base.Url = value;
        }
    }
    
    public new bool UseDefaultCredentials {
        get {
            return base.UseDefaultCredentials;
        }
        set {
            base.UseDefaultCredentials = value;
            this.useDefaultCredentialsSetExplicitly = true;
        }
    }
    
    public event GetterziNumeriCompletedEventHandler GetterziNumeriCompleted;
    
    public event GetAttivazioniCompletedEventHandler GetAttivazioniCompleted;
    
    public event DeleteAttivazioneCompletedEventHandler DeleteAttivazioneCompleted;
    
    public event AttivazioneSoftwareDisponibileCompletedEventHandler AttivazioneSoftwareDisponibileCompleted;
    
    public event DisabilitaAttivazioneSWConChiaveHWCompletedEventHandler DisabilitaAttivazioneSWConChiaveHWCompleted;
    
    public event AbilitaAttivazioneSWConChiaveHWCompletedEventHandler AbilitaAttivazioneSWConChiaveHWCompleted;
    
    public event EliminaChiaveHWCompletedEventHandler EliminaChiaveHWCompleted;
    
    public event InvioNewsLetterTestCompletedEventHandler InvioNewsLetterTestCompleted;
    
    public event InvioNewsLetterSingleCompletedEventHandler InvioNewsLetterSingleCompleted;
    
    public event ReadHtmlPageCompletedEventHandler ReadHtmlPageCompleted;
    
    public event DeleteFormNewsletterDaElencoCompletedEventHandler DeleteFormNewsletterDaElencoCompleted;
    
    public event SetIscrizioneNewsletterClienteCompletedEventHandler SetIscrizioneNewsletterClienteCompleted;
    
    public event IsClienteNewsletterCompletedEventHandler IsClienteNewsletterCompleted;
    
    public event ElencoDestinatariSmsCompletedEventHandler ElencoDestinatariSmsCompleted;
    
    public event AddSmsCompletedEventHandler AddSmsCompleted;
}
}
