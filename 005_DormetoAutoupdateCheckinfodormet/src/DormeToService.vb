Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="DormeToServiceSoap", [Namespace]:="http://www.dormeto.biz/")>  _
Partial Public Class DormeToService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Each private SendOrPostCallback field in this class is a delegate Sub that takes a single
    ''' Object state argument and returns nothing. It holds only a reference to the target method
    ''' and, for an instance method, that method's object.
    ''' </summary>
    Private TicketCloseOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The field is Private, so only members of this class can assign or invoke it. Outside code
    ''' cannot read it, replace it or attach to it the way it can attach to a public event.
    ''' </summary>
    Private TicketDeleteOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' As an instance field, each proxy object keeps its own value. Assigning it on one instance
    ''' leaves the same field on every other instance untouched.
    ''' </summary>
    Private IsTicketGenerabileOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' IsTicketGenerabile2 has its own callback, separate from IsTicketGenerabile. The two
    ''' complete independently, and a handler for one never receives the other's result.
    ''' </summary>
    Private IsTicketGenerabile2OperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The field holds Nothing until a member of the class assigns it. Invoking a delegate that is
    ''' Nothing throws NullReferenceException, so any use must assign it first or test it with IsNot
    ''' Nothing.
    ''' </summary>
    Private GetPrimoSoftwareAttivoClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' A plain assignment to this field replaces whatever delegate it already held. Unlike
    ''' AddHandler on an event, it never chains a second target after the first.
    ''' </summary>
    Private TicketMainUpdateOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This field and any other member sharing the TicketDetailUpdate stem are linked only by their
    ''' names, and the compiler does not enforce that link. A rename therefore has to be carried to
    ''' every reference by hand.
    ''' </summary>
    Private TicketDetailUpdateOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The state argument arrives typed as Object. Under Option Strict Off, a target method may
    ''' narrow it implicitly, and if the runtime type does not fit, the conversion fails there with
    ''' InvalidCastException.
    ''' </summary>
    Private TicketDetailDeleteOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The class-level DebuggerStepThrough attribute tells the debugger to step over code in this
    ''' class. Stepping into a member that uses this callback therefore does not stop inside that
    ''' member's body.
    ''' </summary>
    Private AddFeedbackOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Every operation field here uses the same delegate type. The type alone cannot tell which
    ''' operation a callback serves, so mixing up two fields compiles without error and only
    ''' misbehaves at run time.
    ''' </summary>
    Private SetFeedbackPrivatoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' VB identifiers ignore letter case. Another member in this class whose name differs from this
    ''' one only in capitalization would be rejected as a duplicate declaration.
    ''' </summary>
    Private GetDatiProgrammiOperationCompleted As System.Threading.SendOrPostCallback
    
    Private NotificaDatiAccountOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetVersioneAutoupdateOperationCompleted has the same shape as its neighbours. Nothing in its
    ''' declaration differs apart from the name, so any special handling would have to live wherever
    ''' the field is assigned or read.
    ''' </summary>
    Private GetVersioneAutoupdateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsSoftwareScaricabileOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Declaring the field does not create a delegate. Memory for a SendOrPostCallback object is
    ''' used only once something is assigned, so an operation that is never called costs just one
    ''' reference slot per instance.
    ''' </summary>
    Private GetEmailsItaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetRecapitiLinguaOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Option Explicit On forces every variable in this file to be declared. A mistyped field name
    ''' used in code is therefore a compile error rather than a new implicit variable.
    ''' </summary>
    Private SendContactOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetElencoCollaboratoriOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The per-type variant keeps a separate slot from GetElencoCollaboratoriOperationCompleted.
    ''' Assigning one never affects the other.
    ''' </summary>
    Private GetElencoCollaboratoriPerTipoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetDatiCollaboratoriOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' As a reference-type field, its read or write is a single atomic step. A sequence such as
    ''' testing for Nothing and then assigning is not atomic, though, if two threads run it at once.
    ''' </summary>
    Private GetOrdiniCollaboratoriOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' From here on, each private callback field has a public event with the same stem followed by
    ''' Completed, declared further down. Here that is AddOrdinePagatoCollabCompleted.
    ''' </summary>
    Private AddOrdinePagatoCollabOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ImportoMaturatoCollabOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' AzzeraPagamentiCollabOperationCompleted is private while its event
    ''' AzzeraPagamentiCollabCompleted is public. Callers observe completion only through the event,
    ''' never through this field.
    ''' </summary>
    Private AzzeraPagamentiCollabOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetUltimoPagamentoCollabOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The field for AddOrdineRivCollab and its query and delete siblings just below are three
    ''' independent slots. Setting one leaves the other two as they were.
    ''' </summary>
    Private AddOrdineRivCollabOperationCompleted As System.Threading.SendOrPostCallback
    
    Private QueryOrdineRivCollabOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteOrdineRivCollabOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' AddPartecipanteFormazione and DeletePartecipanteFormazione keep separate callback fields. A
    ''' value stored in one is never visible through the other.
    ''' </summary>
    Private AddPartecipanteFormazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeletePartecipanteFormazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsIscrittoFormazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' FormazionePostiRimanentiOperationCompleted is typed as SendOrPostCallback, like every other
    ''' field here. The operation's own result type does not appear in this declaration.
    ''' </summary>
    Private FormazionePostiRimanentiOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetPartecipantiFormazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddFormazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateFormazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' SetClienteOperatore and the three Operatore lookups that follow each get their own field.
    ''' Keeping them apart lets each keep its own delegate without one overwriting another.
    ''' </summary>
    Private SetClienteOperatoreOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsClienteOperatoreOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsOrdineOperatoreOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetOperatoreClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetLivelloOperatoreOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' DeleteLicenzaTempoOperationCompleted has no initializer. Like the other fields, it relies on
    ''' the default Nothing that VB gives reference-type fields.
    ''' </summary>
    Private DeleteLicenzaTempoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetElencoSoftwareClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The News fields for add, update and delete are declared side by side but are unrelated
    ''' slots. The class treats them no differently from fields declared far apart.
    ''' </summary>
    Private AddNewsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateNewsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteNewsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddComunicatoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateComunicatoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' DeleteComunicatoOperationCompleted ends the Comunicato group. Its Public counterpart is
    ''' DeleteComunicatoCompleted, which outside code can subscribe to.
    ''' </summary>
    Private DeleteComunicatoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The four Scheduled_ operations each have a separate callback and event. A completion of
    ''' the daily call says nothing about the hourly, weekly or monthly ones.
    ''' </summary>
    Private Scheduled_HourlyOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Scheduled_DailyOperationCompleted contains an underscore, which VB allows anywhere in an
    ''' identifier. References must include it exactly, since Scheduled_Daily and ScheduledDaily are
    ''' different names.
    ''' </summary>
    Private Scheduled_DailyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private Scheduled_WeeklyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private Scheduled_MonthlyOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' AddProvince, AddComuni and AddNazioni each keep a separate callback field, so each can hold
    ''' a different target at the same time.
    ''' </summary>
    Private AddProvinceOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddComuniOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddNazioniOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetLinguaCliente2 is a separate operation with its own callback. Its name must match its
    ''' event, GetLinguaCliente2Completed, exactly, including the digit.
    ''' </summary>
    Private GetLinguaCliente2OperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' RichiestaAssistenzaOperationCompleted follows the common pattern: Private, instance-level,
    ''' typed SendOrPostCallback, and initially Nothing.
    ''' </summary>
    Private RichiestaAssistenzaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddLogPublicOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetNewsOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The account fields from SetStatoAccount through InviaEmailCredenziali are all independent.
    ''' Assigning the callback for one account operation does not prepare any other.
    ''' </summary>
    Private SetStatoAccountOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsAccountAttivoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsAccountEsistenteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsUserIDEsistenteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsAccountValidoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' InviaEmailAttivazioneAccount and InviaEmailConfermaAttivazioneAccount have distinct fields.
    ''' The longer name is not treated as an extension of the shorter one.
    ''' </summary>
    Private InviaEmailAttivazioneAccountOperationCompleted As System.Threading.SendOrPostCallback
    
    Private InviaEmailConfermaAttivazioneAccountOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetAccountOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateAccountInfoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' UpdateAccountPasswordOperationCompleted is declared exactly like
    ''' UpdateAccountInfoOperationCompleted. The two differ only by name and share no value.
    ''' </summary>
    Private UpdateAccountPasswordOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetUserIDFromAccountOperationCompleted As System.Threading.SendOrPostCallback
    
    Private InviaEmailCredenzialiOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' SetContatore and ResetContatori have separate fields even though their names are related.
    ''' Resetting through one leaves the other's delegate in place.
    ''' </summary>
    Private SetContatoreOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ResetContatoriOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IscrizioneNewsletterOperationCompleted As System.Threading.SendOrPostCallback
    
    Private RimozioneNewsletterOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsIscrittoNewsletterOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IscrittiNewsletterOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' InvioNewsLetter and InvioNewsLetterTest each keep their own callback. Because VB ignores
    ''' case, the capital L in NewsLetter makes no difference when code refers to either name.
    ''' </summary>
    Private InvioNewsLetterOperationCompleted As System.Threading.SendOrPostCallback
    
    Private InvioNewsLetterTestOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ReadHtmlPageOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteFormNewsletterDaElencoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SetIscrizioneNewsletterClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsClienteNewsletterOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' ElencoDestinatariSmsOperationCompleted belongs to the same instance as
    ''' AddSmsOperationCompleted. Disposing of or discarding the proxy drops both together.
    ''' </summary>
    Private ElencoDestinatariSmsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddSmsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddFaqOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateFaqOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteFaqOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetFaqOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The Ticket fields from TicketGetElenco to TicketIsPubblico are kept as separate slots. Each
    ''' one pairs with a Ticket...Completed event of the same stem.
    ''' </summary>
    Private TicketGetElencoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TicketGetElencoUtenteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TicketGetElencoDettaglioUtenteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TicketNewOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TicketAppendIssueOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TicketAppendAnswerOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' TicketChangeStateOperationCompleted and TicketChangeVisibilityOperationCompleted are
    ''' unrelated slots. Changing one has no effect on the other.
    ''' </summary>
    Private TicketChangeStateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TicketChangeVisibilityOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TicketIsPubblicoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetElencoSoftwareOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TrasferisciLicenzeOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' UltimaVersioneSoftwareOperationCompleted is typed only as a callback. It carries no version
    ''' value itself, and whatever that operation returns is not stored in this field.
    ''' </summary>
    Private UltimaVersioneSoftwareOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateSoftwareOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateSoftwareLangOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateListinoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddListinoModuliOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateListinoModuliOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' CodiceModuloDisponibileOperationCompleted is private. The only public way to learn that this
    ''' operation has completed is its event, CodiceModuloDisponibileCompleted.
    ''' </summary>
    Private CodiceModuloDisponibileOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateScontoSingoliListinoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateListinoPacchettiOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateScontoPacchettiListinoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteArticoloOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' CreaPacchettoSoftwareOperationCompleted is declared with no attributes. Only the class-level
    ''' attributes such as DebuggerStepThrough apply to it.
    ''' </summary>
    Private CreaPacchettoSoftwareOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddChangeLogOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateChangeLogOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteChangeLogOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddChangeLogDetailOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateChangeLogDetailOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteChangeLogDetailOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' SetKeyOperationCompleted and GetKeyOperationCompleted are two different fields. Storing a
    ''' delegate in one never makes it reachable through the other.
    ''' </summary>
    Private SetKeyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetKeyOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetKey3 is a separate operation from GetKey, and each completes through its own callback
    ''' and event.
    ''' </summary>
    Private GetKey3OperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' SendPassportOperationCompleted follows the common pattern. Its event, SendPassportCompleted,
    ''' is where outside code attaches.
    ''' </summary>
    Private SendPassportOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CreaActivationSetupOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetActivationPathOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetRelativeActivationPathOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AssemblaGsSentryOperationCompleted As System.Threading.SendOrPostCallback
    
    Private RemoveAllSetupActivationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' HasHardwareKey and HasHardwareKeyType keep separate fields. The longer name is a different
    ''' identifier, not a variant of the shorter one.
    ''' </summary>
    Private HasHardwareKeyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private HasHardwareKeyTypeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetListaSoftwareHardKeyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ElencoSoftwareAcquistatiOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ElencoModuliAcquistatiOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetTabellaModuliAcquistatiOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ElencoModuliAcquistabiliOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ElencoSoftwareEspandibiliOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ElencoModuliAcquistatiSoftwareOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' ContaLicenzeRilasciateOperationCompleted is an instance field, so two proxy objects used
    ''' side by side keep separate callbacks for this operation.
    ''' </summary>
    Private ContaLicenzeRilasciateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private BloccaPCOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SbloccaPCOperationCompleted As System.Threading.SendOrPostCallback
    
    Private RichiestaAttivazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetStatoAttivazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetHardKeysOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetIntestazioneLicenzaOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' SetHardKeyOperationCompleted is distinct from the SetHardKey2 field right below it. Code
    ''' that assigns or reads one must name it exactly, including the digit where there is one.
    ''' </summary>
    Private SetHardKeyOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' SetHardKey2 and SetHardKey are separate operations. A caller waiting on
    ''' SetHardKeyCompleted will not be notified when a SetHardKey2 call finishes.
    ''' </summary>
    Private SetHardKey2OperationCompleted As System.Threading.SendOrPostCallback
    
    Private CheckHardKeyOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' CheckHardKey2 likewise completes only through its own callback and
    ''' CheckHardKey2Completed, never through CheckHardKey's.
    ''' </summary>
    Private CheckHardKey2OperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' ResetHardKeyOperationCompleted starts as Nothing, like its neighbours. Nothing in the
    ''' declaration gives it a default target.
    ''' </summary>
    Private ResetHardKeyOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UploadRUFileOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetInfoLicenzeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetUtilizziImpropriOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsClienteSenzaAttivazioniOperationCompleted As System.Threading.SendOrPostCallback
    
    Private LicenseExistsOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' CreaContrattoLicenza and InviaContratto keep separate callback fields, so each can point to
    ''' a different method at the same time.
    ''' </summary>
    Private CreaContrattoLicenzaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private InviaContrattoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SetSoftwareTempoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsLicenzaTempoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetScadenzaLicenzaTempoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' IncrementoStatoOrdineOperationCompleted has the same type as every other field here. A
    ''' delegate meant for a different operation can be stored in it without any compile error, so
    ''' assignments must be checked by name.
    ''' </summary>
    Private IncrementoStatoOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetDettaglioOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CountArticoliOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ChiaviHWSingoleOrdinabiliOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ChiaviHWReteOrdinabiliOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' AddArticoloOrdineOperationCompleted is the field without a digit. Its numbered sibling below
    ''' has its own slot.
    ''' </summary>
    Private AddArticoloOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' AddArticoloOrdine2 and AddArticoloOrdine are distinct operations. Subscribe to the event
    ''' that matches the call actually made.
    ''' </summary>
    Private AddArticoloOrdine2OperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddArticoloModuloOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetDettaglioOrdineModuliOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteDettaglioOrdineModuliOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteDettaglioOrdineModuloOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' IsArticoloOrdinabile, IsArticoloPresente and IsArticoloOrdinato each have their own field,
    ''' spread across this group. Their position in the file does not matter to the compiler.
    ''' </summary>
    Private IsArticoloOrdinabileOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateArticoloOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' UpdateArticoloOrdine2 completes only through its own callback, independently of
    ''' UpdateArticoloOrdine.
    ''' </summary>
    Private UpdateArticoloOrdine2OperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsArticoloPresenteOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This identifier contains the accented letter "à". VB accepts Unicode letters in names,
    ''' but the file must be saved in an encoding that keeps that character. Otherwise the name
    ''' changes and no longer matches QuantitàOrdinataCompleted and its handler type.
    ''' </summary>
    Private QuantitàOrdinataOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' AggiornaOrdineOperationCompleted is a private instance field. Its public counterpart is
    ''' AggiornaOrdineCompleted.
    ''' </summary>
    Private AggiornaOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ImpostaScontoArticoliMultipliOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteArticoloOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteAllArticoliOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ImportoTotaleArticoliOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetRiepilogoOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IndirizzoDefinitoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' AddPreventivoOperationCompleted is the unnumbered member of the AddPreventivo pair and keeps
    ''' its own value.
    ''' </summary>
    Private AddPreventivoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' AddPreventivo2 is its own operation with its own callback, separate from AddPreventivo.
    ''' </summary>
    Private AddPreventivo2OperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsOrdineFatturatoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddFatturaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddNotaDiCreditoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsArticoloOrdinatoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetTotaleOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetModoPagamentoOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SellaServer2ServerOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SellaRedirectOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddOtpOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddPromoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdatePromoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeletePromoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetDettaglioCarrello and GetDettaglioModuliCarrello keep separate fields, like the other
    ''' Carrello operations that follow.
    ''' </summary>
    Private GetDettaglioCarrelloOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetDettaglioModuliCarrelloOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CreaCarrelloOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddArticoloCarrelloOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddArticoloModuloCarrelloOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteArticoloCarrelloOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteCarrelloOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetDocumenti and GetDocumento differ by a single letter but are unrelated fields. A typo
    ''' between them compiles silently because both names exist.
    ''' </summary>
    Private GetDocumentiOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetDocumentoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddDocumentoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetElencoDocumentiOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteDocumentoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetDocumentoIDOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetClienteFromDocumentoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateDocumentoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetDurataTipoDocumentoOperationCompleted is typed SendOrPostCallback. No duration or
    ''' document data is stored in this field.
    ''' </summary>
    Private GetDurataTipoDocumentoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetPercorsoDocumentiOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetDocFilePathOperationCompleted As System.Threading.SendOrPostCallback
    
    Private InviaDocumentoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private RiservaFatturaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetLimitiAnniFattureOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetFattureOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetStatoRinnovo and DataScadenzaRinnovo keep separate callback fields, as do the rest of the
    ''' Rinnovo operations below.
    ''' </summary>
    Private GetStatoRinnovoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DataScadenzaRinnovoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetDatiRinnoviOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetRiepilogoDatiRinnoviOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddRinnovoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' AddRinnovo2 completes through its own callback, separate from AddRinnovo.
    ''' </summary>
    Private AddRinnovo2OperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetOpzioniRinnoviOperationCompleted and ModificaStatoRinnovoOperationCompleted share a type
    ''' but no value.
    ''' </summary>
    Private GetOpzioniRinnoviOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ModificaStatoRinnovoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetListaClientiLicenzeScaduteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetCostoClientiNonRinnovabiliOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' CheckConnectionOperationCompleted is an ordinary slot like the others. Declaring it does not
    ''' open any connection.
    ''' </summary>
    Private CheckConnectionOperationCompleted As System.Threading.SendOrPostCallback
    
    Private LoginOperationCompleted As System.Threading.SendOrPostCallback
    
    Private LogoutOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsOperatoreConnessoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SetStatoConnessioneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CheckMainPwdOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetDatiConnessioniOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' ReadDataSetOperationCompleted and GetFullTableOperationCompleted are separate fields. The
    ''' type gives no hint of the shape of either operation's result.
    ''' </summary>
    Private ReadDataSetOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetFullTableOperationCompleted As System.Threading.SendOrPostCallback
    
    Private EmailUtentiOperationCompleted As System.Threading.SendOrPostCallback
    
    Private EmailContactOperationCompleted As System.Threading.SendOrPostCallback
    
    Private EmailNewsletterOperationCompleted As System.Threading.SendOrPostCallback
    
    Private EmailAssistenzaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private EmailRegistrazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' UpdateSettingOperationCompleted and UpdateDormeToOperationCompleted are separate slots, each
    ''' paired with its own public event below.
    ''' </summary>
    Private UpdateSettingOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateDormeToOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetRegioniOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetProvinceOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetComuni, CercaComuni and CercaComuniByCap keep three separate fields. Only the exact name
    ''' distinguishes them.
    ''' </summary>
    Private GetComuniOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CercaComuniOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CercaComuniByCapOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetCapOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsZonaPostaleOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' BloccoClienteOperationCompleted and SbloccaClienteOperationCompleted are unrelated slots
    ''' even though the operations sound like opposites.
    ''' </summary>
    Private BloccoClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SbloccaClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetCredenzialiCliente2 has a single callback and event of its own. Nothing in this class
    ''' pairs it with a non-numbered counterpart.
    ''' </summary>
    Private GetCredenzialiCliente2OperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetClienteOperationCompleted is a separate field from
    ''' GetCredenzialiCliente2OperationCompleted just above.
    ''' </summary>
    Private GetClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CodiceClienteDisponibileOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddClienteSenzaCodiceOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetListaClientiOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetListaClientiOperatoreOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' DeleteClienteOperationCompleted and IsClienteEliminabileOperationCompleted are independent.
    ''' Nothing in these declarations forces either operation to run before the other.
    ''' </summary>
    Private DeleteClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsClienteEliminabileOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsClienteItalianoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private InviaEmailClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetClientiCompleannoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The Indirizzo fields for add, get, update and delete each hold their own delegate.
    ''' </summary>
    Private AddIndirizzoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetIndirizziOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetIndirizziSinteticiOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateIndirizzoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteIndirizzoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TipiIndirizzoDisponibiliOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetLocalitàCompleta also contains "à". The same encoding rule applies: the character
    ''' must survive saving, or the name stops matching GetLocalitàCompletaCompleted.
    ''' </summary>
    Private GetLocalitàCompletaOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetRecapitiOperationCompleted is the unnumbered member of the GetRecapiti pair.
    ''' </summary>
    Private GetRecapitiOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetRecapiti2 and GetRecapiti are separate operations, each with its own callback and
    ''' completion event.
    ''' </summary>
    Private GetRecapiti2OperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateRecapitoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddRecapitoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteRecapitoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' HasRecapito and the four Has... fields after it are separate slots of the same type, one per
    ''' operation name.
    ''' </summary>
    Private HasRecapitoOperationCompleted As System.Threading.SendOrPostCallback
    
    Private HasMobilePhoneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private HasEmailOperationCompleted As System.Threading.SendOrPostCallback
    
    Private HasFaxOperationCompleted As System.Threading.SendOrPostCallback
    
    Private HasTelephoneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CercaClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CercaClienteOperatoreOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' GetOrdineOperationCompleted and GetOrdiniOperationCompleted differ by one letter. Both
    ''' exist, so a slip between them compiles without warning.
    ''' </summary>
    Private GetOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetClienteFromOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetStatoOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetOrdiniOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetCodiceUltimoOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetListaOrdiniOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetListaOrdiniOperatoriOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsOrdineRinnovoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' AddOrdine, AddOrdineModuli and AddOrdineGratuito keep separate fields, and each pairs with
    ''' its own event.
    ''' </summary>
    Private AddOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddOrdineModuliOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IsOrdineModuliOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddOrdineGratuitoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' AddOrdineGratuito2 completes independently of AddOrdineGratuito, through its own
    ''' callback.
    ''' </summary>
    Private AddOrdineGratuito2OperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' DeleteOrdineOperationCompleted and DeleteOrdiniApertiClienteOperationCompleted are
    ''' independent slots.
    ''' </summary>
    Private DeleteOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DeleteOrdiniApertiClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdateOrdineOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' TrasformaPreventivoOperationCompleted is the last callback field, and
    ''' TrasformaPreventivoCompleted is its event at the end of the class.
    ''' </summary>
    Private TrasformaPreventivoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' For each Public Event declared this way, VB generates a hidden backing field named after the
    ''' event plus the suffix Event. Another member named AddOrdinePagatoCollabCompletedEvent would
    ''' therefore clash with it.
    ''' </summary>
    Public Event AddOrdinePagatoCollabCompleted As AddOrdinePagatoCollabCompletedEventHandler
    
    ''' <summary>
    ''' Any code holding an instance may add or remove handlers, but only code inside this class can
    ''' raise ImportoMaturatoCollabCompleted.
    ''' </summary>
    Public Event ImportoMaturatoCollabCompleted As ImportoMaturatoCollabCompletedEventHandler
    
    ''' <summary>
    ''' RaiseEvent on an event with no attached handlers does nothing and throws nothing. An
    ''' unsubscribed AzzeraPagamentiCollabCompleted is simply skipped.
    ''' </summary>
    Public Event AzzeraPagamentiCollabCompleted As AzzeraPagamentiCollabCompletedEventHandler
    
    Public Event GetUltimoPagamentoCollabCompleted As GetUltimoPagamentoCollabCompletedEventHandler
    
    ''' <summary>
    ''' Handlers attached to AddOrdineRivCollabCompleted run one after another, in the order they
    ''' were added, on the thread that executes RaiseEvent.
    ''' </summary>
    Public Event AddOrdineRivCollabCompleted As AddOrdineRivCollabCompletedEventHandler
    
    Public Event QueryOrdineRivCollabCompleted As QueryOrdineRivCollabCompletedEventHandler
    
    Public Event DeleteOrdineRivCollabCompleted As DeleteOrdineRivCollabCompletedEventHandler
    
    ''' <summary>
    ''' If a handler throws, the remaining handlers for that raise are skipped and the exception
    ''' reaches the raising code.
    ''' </summary>
    Public Event AddPartecipanteFormazioneCompleted As AddPartecipanteFormazioneCompletedEventHandler
    
    Public Event DeletePartecipanteFormazioneCompleted As DeletePartecipanteFormazioneCompletedEventHandler
    
    Public Event IsIscrittoFormazioneCompleted As IsIscrittoFormazioneCompletedEventHandler
    
    ''' <summary>
    ''' Adding the same handler twice makes it run twice per raise. A single RemoveHandler removes
    ''' one of the two.
    ''' </summary>
    Public Event FormazionePostiRimanentiCompleted As FormazionePostiRimanentiCompletedEventHandler
    
    Public Event GetPartecipantiFormazioneCompleted As GetPartecipantiFormazioneCompletedEventHandler
    
    Public Event AddFormazioneCompleted As AddFormazioneCompletedEventHandler
    
    Public Event UpdateFormazioneCompleted As UpdateFormazioneCompletedEventHandler
    
    ''' <summary>
    ''' VB events must use a delegate type with no return value, so
    ''' SetClienteOperatoreCompletedEventHandler is a Sub delegate and handlers cannot return
    ''' anything to the raiser.
    ''' </summary>
    Public Event SetClienteOperatoreCompleted As SetClienteOperatoreCompletedEventHandler
    
    Public Event IsClienteOperatoreCompleted As IsClienteOperatoreCompletedEventHandler
    
    Public Event IsOrdineOperatoreCompleted As IsOrdineOperatoreCompletedEventHandler
    
    Public Event GetOperatoreClienteCompleted As GetOperatoreClienteCompletedEventHandler
    
    Public Event GetLivelloOperatoreCompleted As GetLivelloOperatoreCompletedEventHandler
    
    ''' <summary>
    ''' A Handles clause for DeleteLicenzaTempoCompleted needs a WithEvents variable of this class's
    ''' type. The handler is attached when that variable is assigned and detached when it is
    ''' reassigned or set to Nothing.
    ''' </summary>
    Public Event DeleteLicenzaTempoCompleted As DeleteLicenzaTempoCompletedEventHandler
    
    Public Event GetElencoSoftwareClienteCompleted As GetElencoSoftwareClienteCompletedEventHandler
    
    ''' <summary>
    ''' VB relaxed delegate conversion lets a handler for AddNewsCompleted omit all of its
    ''' parameters when it has no use for them.
    ''' </summary>
    Public Event AddNewsCompleted As AddNewsCompletedEventHandler
    
    Public Event UpdateNewsCompleted As UpdateNewsCompletedEventHandler
    
    Public Event DeleteNewsCompleted As DeleteNewsCompletedEventHandler
    
    Public Event AddComunicatoCompleted As AddComunicatoCompletedEventHandler
    
    Public Event UpdateComunicatoCompleted As UpdateComunicatoCompletedEventHandler
    
    Public Event DeleteComunicatoCompleted As DeleteComunicatoCompletedEventHandler
    
    ''' <summary>
    ''' Each Scheduled_ event is independent. Code that needs to know about all four periods
    ''' must handle all four events.
    ''' </summary>
    Public Event Scheduled_HourlyCompleted As Scheduled_HourlyCompletedEventHandler
    
    ''' <summary>
    ''' An event keeps a strong reference to each subscriber's delegate target. A form subscribed to
    ''' Scheduled_DailyCompleted stays reachable as long as this proxy does, until it calls
    ''' RemoveHandler.
    ''' </summary>
    Public Event Scheduled_DailyCompleted As Scheduled_DailyCompletedEventHandler
    
    Public Event Scheduled_WeeklyCompleted As Scheduled_WeeklyCompletedEventHandler
    
    Public Event Scheduled_MonthlyCompleted As Scheduled_MonthlyCompletedEventHandler
    
    ''' <summary>
    ''' AddHandler with a lambda creates a new delegate each time. To remove it later, keep the
    ''' delegate in a variable, because RemoveHandler with a second identical lambda removes
    ''' nothing.
    ''' </summary>
    Public Event AddProvinceCompleted As AddProvinceCompletedEventHandler
    
    Public Event AddComuniCompleted As AddComuniCompletedEventHandler
    
    Public Event AddNazioniCompleted As AddNazioniCompletedEventHandler
    
    ''' <summary>
    ''' The handler type is GetLinguaCliente2CompletedEventHandler. A Handles clause or
    ''' AddHandler must name this exact event, digit included.
    ''' </summary>
    Public Event GetLinguaCliente2Completed As GetLinguaCliente2CompletedEventHandler
    
    ''' <summary>
    ''' RichiestaAssistenzaCompleted is an instance event. Handlers attached on one proxy object are
    ''' never called for calls made through another.
    ''' </summary>
    Public Event RichiestaAssistenzaCompleted As RichiestaAssistenzaCompletedEventHandler
    
    Public Event AddLogPublicCompleted As AddLogPublicCompletedEventHandler
    
    Public Event GetNewsCompleted As GetNewsCompletedEventHandler
    
    ''' <summary>
    ''' Handlers run synchronously inside RaiseEvent, so a slow SetStatoAccountCompleted handler
    ''' delays whatever code raised it.
    ''' </summary>
    Public Event SetStatoAccountCompleted As SetStatoAccountCompletedEventHandler
    
    Public Event IsAccountAttivoCompleted As IsAccountAttivoCompletedEventHandler
    
    Public Event IsAccountEsistenteCompleted As IsAccountEsistenteCompletedEventHandler
    
    Public Event IsUserIDEsistenteCompleted As IsUserIDEsistenteCompletedEventHandler
    
    Public Event IsAccountValidoCompleted As IsAccountValidoCompletedEventHandler
    
    Public Event InviaEmailAttivazioneAccountCompleted As InviaEmailAttivazioneAccountCompletedEventHandler
    
    Public Event InviaEmailConfermaAttivazioneAccountCompleted As InviaEmailConfermaAttivazioneAccountCompletedEventHandler
    
    ''' <summary>
    ''' GetAccountCompleted is typed by GetAccountCompletedEventHandler. A handler must match that
    ''' delegate's signature, or be a relaxed form of it that VB accepts.
    ''' </summary>
    Public Event GetAccountCompleted As GetAccountCompletedEventHandler
    
    Public Event UpdateAccountInfoCompleted As UpdateAccountInfoCompletedEventHandler
    
    Public Event UpdateAccountPasswordCompleted As UpdateAccountPasswordCompletedEventHandler
    
    Public Event GetUserIDFromAccountCompleted As GetUserIDFromAccountCompletedEventHandler
    
    ''' <summary>
    ''' InviaEmailCredenzialiCompleted is separate from InviaEmailClienteCompleted further down,
    ''' even though the names share a prefix.
    ''' </summary>
    Public Event InviaEmailCredenzialiCompleted As InviaEmailCredenzialiCompletedEventHandler
    
    Public Event SetContatoreCompleted As SetContatoreCompletedEventHandler
    
    Public Event ResetContatoriCompleted As ResetContatoriCompletedEventHandler
    
    Public Event IscrizioneNewsletterCompleted As IscrizioneNewsletterCompletedEventHandler
    
    Public Event RimozioneNewsletterCompleted As RimozioneNewsletterCompletedEventHandler
    
    Public Event IsIscrittoNewsletterCompleted As IsIscrittoNewsletterCompletedEventHandler
    
    Public Event IscrittiNewsletterCompleted As IscrittiNewsletterCompletedEventHandler
    
    ''' <summary>
    ''' InvioNewsLetterCompleted and InvioNewsLetterTestCompleted are distinct events. Because VB
    ''' ignores case, code may write them with any capitalization.
    ''' </summary>
    Public Event InvioNewsLetterCompleted As InvioNewsLetterCompletedEventHandler
    
    Public Event InvioNewsLetterTestCompleted As InvioNewsLetterTestCompletedEventHandler
    
    Public Event ReadHtmlPageCompleted As ReadHtmlPageCompletedEventHandler
    
    Public Event DeleteFormNewsletterDaElencoCompleted As DeleteFormNewsletterDaElencoCompletedEventHandler
    
    Public Event SetIscrizioneNewsletterClienteCompleted As SetIscrizioneNewsletterClienteCompletedEventHandler
    
    Public Event IsClienteNewsletterCompleted As IsClienteNewsletterCompletedEventHandler
    
    ''' <summary>
    ''' ElencoDestinatariSmsCompleted has its own handler type. No handler list is shared with
    ''' AddSmsCompleted.
    ''' </summary>
    Public Event ElencoDestinatariSmsCompleted As ElencoDestinatariSmsCompletedEventHandler
    
    Public Event AddSmsCompleted As AddSmsCompletedEventHandler
    
    Public Event AddFaqCompleted As AddFaqCompletedEventHandler
    
    Public Event UpdateFaqCompleted As UpdateFaqCompletedEventHandler
    
    Public Event DeleteFaqCompleted As DeleteFaqCompletedEventHandler
    
    Public Event GetFaqCompleted As GetFaqCompletedEventHandler
    
    ''' <summary>
    ''' TicketGetElencoCompleted, TicketGetElencoUtenteCompleted and
    ''' TicketGetElencoDettaglioUtenteCompleted are three separate events, and a handler on one is
    ''' not called for the others.
    ''' </summary>
    Public Event TicketGetElencoCompleted As TicketGetElencoCompletedEventHandler
    
    Public Event TicketGetElencoUtenteCompleted As TicketGetElencoUtenteCompletedEventHandler
    
    Public Event TicketGetElencoDettaglioUtenteCompleted As TicketGetElencoDettaglioUtenteCompletedEventHandler
    
    Public Event TicketNewCompleted As TicketNewCompletedEventHandler
    
    Public Event TicketAppendIssueCompleted As TicketAppendIssueCompletedEventHandler
    
    Public Event TicketAppendAnswerCompleted As TicketAppendAnswerCompletedEventHandler
    
    ''' <summary>
    ''' TicketChangeStateCompleted follows the general event rules: subscription order, the raising
    ''' thread, and an exception in one handler stopping the rest.
    ''' </summary>
    Public Event TicketChangeStateCompleted As TicketChangeStateCompletedEventHandler
    
    Public Event TicketChangeVisibilityCompleted As TicketChangeVisibilityCompletedEventHandler
    
    Public Event TicketIsPubblicoCompleted As TicketIsPubblicoCompletedEventHandler
    
    Public Event GetElencoSoftwareCompleted As GetElencoSoftwareCompletedEventHandler
    
    Public Event TrasferisciLicenzeOrdineCompleted As TrasferisciLicenzeOrdineCompletedEventHandler
    
    Public Event UltimaVersioneSoftwareCompleted As UltimaVersioneSoftwareCompletedEventHandler
    
    ''' <summary>
    ''' UpdateSoftwareCompleted and UpdateSoftwareLangCompleted use different handler types. A
    ''' method written for one signature may not convert to the other.
    ''' </summary>
    Public Event UpdateSoftwareCompleted As UpdateSoftwareCompletedEventHandler
    
    Public Event UpdateSoftwareLangCompleted As UpdateSoftwareLangCompletedEventHandler
    
    Public Event UpdateListinoCompleted As UpdateListinoCompletedEventHandler
    
    Public Event AddListinoModuliCompleted As AddListinoModuliCompletedEventHandler
    
    Public Event UpdateListinoModuliCompleted As UpdateListinoModuliCompletedEventHandler
    
    Public Event CodiceModuloDisponibileCompleted As CodiceModuloDisponibileCompletedEventHandler
    
    ''' <summary>
    ''' UpdateScontoSingoliListinoCompleted and UpdateScontoPacchettiListinoCompleted are
    ''' independent events with their own subscribers.
    ''' </summary>
    Public Event UpdateScontoSingoliListinoCompleted As UpdateScontoSingoliListinoCompletedEventHandler
    
    Public Event UpdateListinoPacchettiCompleted As UpdateListinoPacchettiCompletedEventHandler
    
    Public Event UpdateScontoPacchettiListinoCompleted As UpdateScontoPacchettiListinoCompletedEventHandler
    
    Public Event DeleteArticoloCompleted As DeleteArticoloCompletedEventHandler
    
    Public Event CreaPacchettoSoftwareCompleted As CreaPacchettoSoftwareCompletedEventHandler
    
    ''' <summary>
    ''' The ChangeLog events for add, update and delete, and their Detail counterparts, each keep
    ''' separate handler lists.
    ''' </summary>
    Public Event AddChangeLogCompleted As AddChangeLogCompletedEventHandler
    
    Public Event UpdateChangeLogCompleted As UpdateChangeLogCompletedEventHandler
    
    Public Event DeleteChangeLogCompleted As DeleteChangeLogCompletedEventHandler
    
    Public Event AddChangeLogDetailCompleted As AddChangeLogDetailCompletedEventHandler
    
    Public Event UpdateChangeLogDetailCompleted As UpdateChangeLogDetailCompletedEventHandler
    
    Public Event DeleteChangeLogDetailCompleted As DeleteChangeLogDetailCompletedEventHandler
    
    ''' <summary>
    ''' SetKeyCompleted and GetKeyCompleted are separate. A handler attached to one never runs for
    ''' the other's completion.
    ''' </summary>
    Public Event SetKeyCompleted As SetKeyCompletedEventHandler
    
    Public Event GetKeyCompleted As GetKeyCompletedEventHandler
    
    ''' <summary>
    ''' GetKey3Completed fires only for GetKey3 calls. Handlers on GetKeyCompleted are not
    ''' called for them.
    ''' </summary>
    Public Event GetKey3Completed As GetKey3CompletedEventHandler
    
    ''' <summary>
    ''' SendPassportCompleted has no handlers until some code adds one. Until then, raising it is a
    ''' no-op.
    ''' </summary>
    Public Event SendPassportCompleted As SendPassportCompletedEventHandler
    
    Public Event CreaActivationSetupCompleted As CreaActivationSetupCompletedEventHandler
    
    Public Event GetActivationPathCompleted As GetActivationPathCompletedEventHandler
    
    Public Event GetRelativeActivationPathCompleted As GetRelativeActivationPathCompletedEventHandler
    
    Public Event AssemblaGsSentryCompleted As AssemblaGsSentryCompletedEventHandler
    
    Public Event RemoveAllSetupActivationCompleted As RemoveAllSetupActivationCompletedEventHandler
    
    ''' <summary>
    ''' HasHardwareKeyCompleted and HasHardwareKeyTypeCompleted are different events whose handler
    ''' types differ by name.
    ''' </summary>
    Public Event HasHardwareKeyCompleted As HasHardwareKeyCompletedEventHandler
    
    Public Event HasHardwareKeyTypeCompleted As HasHardwareKeyTypeCompletedEventHandler
    
    Public Event GetListaSoftwareHardKeyCompleted As GetListaSoftwareHardKeyCompletedEventHandler
    
    Public Event ElencoSoftwareAcquistatiCompleted As ElencoSoftwareAcquistatiCompletedEventHandler
    
    Public Event ElencoModuliAcquistatiCompleted As ElencoModuliAcquistatiCompletedEventHandler
    
    Public Event GetTabellaModuliAcquistatiCompleted As GetTabellaModuliAcquistatiCompletedEventHandler
    
    Public Event ElencoModuliAcquistabiliCompleted As ElencoModuliAcquistabiliCompletedEventHandler
    
    Public Event ElencoSoftwareEspandibiliCompleted As ElencoSoftwareEspandibiliCompletedEventHandler
    
    Public Event ElencoModuliAcquistatiSoftwareCompleted As ElencoModuliAcquistatiSoftwareCompletedEventHandler
    
    Public Event ContaLicenzeRilasciateCompleted As ContaLicenzeRilasciateCompletedEventHandler
    
    ''' <summary>
    ''' BloccaPCCompleted and SbloccaPCCompleted are unrelated events. Handling one does not imply
    ''' handling the other.
    ''' </summary>
    Public Event BloccaPCCompleted As BloccaPCCompletedEventHandler
    
    Public Event SbloccaPCCompleted As SbloccaPCCompletedEventHandler
    
    Public Event RichiestaAttivazioneCompleted As RichiestaAttivazioneCompletedEventHandler
    
    Public Event GetStatoAttivazioneCompleted As GetStatoAttivazioneCompletedEventHandler
    
    Public Event GetHardKeysCompleted As GetHardKeysCompletedEventHandler
    
    Public Event GetIntestazioneLicenzaCompleted As GetIntestazioneLicenzaCompletedEventHandler
    
    ''' <summary>
    ''' SetHardKeyCompleted is the unnumbered event of its pair. Its handler type is
    ''' SetHardKeyCompletedEventHandler.
    ''' </summary>
    Public Event SetHardKeyCompleted As SetHardKeyCompletedEventHandler
    
    ''' <summary>
    ''' SetHardKey2Completed and SetHardKeyCompleted are separate events with separate handler
    ''' types. A handler for one cannot be attached to the other unless its signature fits both
    ''' delegate types.
    ''' </summary>
    Public Event SetHardKey2Completed As SetHardKey2CompletedEventHandler
    
    ''' <summary>
    ''' CheckHardKeyCompleted keeps its own handler list, apart from the numbered
    ''' CheckHardKey2Completed event below.
    ''' </summary>
    Public Event CheckHardKeyCompleted As CheckHardKeyCompletedEventHandler
    
    ''' <summary>
    ''' CheckHardKey2Completed is raised only for CheckHardKey2 calls.
    ''' </summary>
    Public Event CheckHardKey2Completed As CheckHardKey2CompletedEventHandler
    
    ''' <summary>
    ''' ResetHardKeyCompleted can be handled with a Handles clause on a WithEvents field, or with
    ''' AddHandler at run time. Both attach to the same hidden handler list.
    ''' </summary>
    Public Event ResetHardKeyCompleted As ResetHardKeyCompletedEventHandler
    
    Public Event UploadRUFileCompleted As UploadRUFileCompletedEventHandler
    
    Public Event GetInfoLicenzeCompleted As GetInfoLicenzeCompletedEventHandler
    
    Public Event GetUtilizziImpropriCompleted As GetUtilizziImpropriCompletedEventHandler
    
    Public Event IsClienteSenzaAttivazioniCompleted As IsClienteSenzaAttivazioniCompletedEventHandler
    
    ''' <summary>
    ''' LicenseExistsCompleted is the only event in this group with an English name. It follows the
    ''' same rules as the rest.
    ''' </summary>
    Public Event LicenseExistsCompleted As LicenseExistsCompletedEventHandler
    
    Public Event CreaContrattoLicenzaCompleted As CreaContrattoLicenzaCompletedEventHandler
    
    Public Event InviaContrattoCompleted As InviaContrattoCompletedEventHandler
    
    Public Event SetSoftwareTempoCompleted As SetSoftwareTempoCompletedEventHandler
    
    Public Event IsLicenzaTempoCompleted As IsLicenzaTempoCompletedEventHandler
    
    Public Event GetScadenzaLicenzaTempoCompleted As GetScadenzaLicenzaTempoCompletedEventHandler
    
    ''' <summary>
    ''' IncrementoStatoOrdineCompleted is raised only by code inside this class. Outside code cannot
    ''' fire it to simulate a completion.
    ''' </summary>
    Public Event IncrementoStatoOrdineCompleted As IncrementoStatoOrdineCompletedEventHandler
    
    Public Event GetDettaglioOrdineCompleted As GetDettaglioOrdineCompletedEventHandler
    
    Public Event CountArticoliOrdineCompleted As CountArticoliOrdineCompletedEventHandler
    
    Public Event ChiaviHWSingoleOrdinabiliCompleted As ChiaviHWSingoleOrdinabiliCompletedEventHandler
    
    Public Event ChiaviHWReteOrdinabiliCompleted As ChiaviHWReteOrdinabiliCompletedEventHandler
    
    ''' <summary>
    ''' AddArticoloOrdineCompleted is the unnumbered event of the AddArticoloOrdine pair.
    ''' </summary>
    Public Event AddArticoloOrdineCompleted As AddArticoloOrdineCompletedEventHandler
    
    ''' <summary>
    ''' AddArticoloOrdine2Completed and AddArticoloOrdineCompleted are separate. Code that can
    ''' issue either call has to subscribe to both.
    ''' </summary>
    Public Event AddArticoloOrdine2Completed As AddArticoloOrdine2CompletedEventHandler
    
    ''' <summary>
    ''' AddArticoloModuloCompleted and AddArticoloModuloCarrelloCompleted further down are separate
    ''' events with separate handler types.
    ''' </summary>
    Public Event AddArticoloModuloCompleted As AddArticoloModuloCompletedEventHandler
    
    Public Event GetDettaglioOrdineModuliCompleted As GetDettaglioOrdineModuliCompletedEventHandler
    
    Public Event DeleteDettaglioOrdineModuliCompleted As DeleteDettaglioOrdineModuliCompletedEventHandler
    
    Public Event DeleteDettaglioOrdineModuloCompleted As DeleteDettaglioOrdineModuloCompletedEventHandler
    
    Public Event IsArticoloOrdinabileCompleted As IsArticoloOrdinabileCompletedEventHandler
    
    Public Event UpdateArticoloOrdineCompleted As UpdateArticoloOrdineCompletedEventHandler
    
    ''' <summary>
    ''' UpdateArticoloOrdine2Completed is independent of UpdateArticoloOrdineCompleted, with its
    ''' own handler type.
    ''' </summary>
    Public Event UpdateArticoloOrdine2Completed As UpdateArticoloOrdine2CompletedEventHandler
    
    ''' <summary>
    ''' IsArticoloPresenteCompleted and IsArticoloOrdinatoCompleted differ in name and handler type.
    ''' Attaching one handler to both works only if its signature converts to both delegates.
    ''' </summary>
    Public Event IsArticoloPresenteCompleted As IsArticoloPresenteCompletedEventHandler
    
    ''' <summary>
    ''' The accented "à" is part of this event name. A Handles clause or AddHandler statement
    ''' must spell it exactly, in a file saved in an encoding that keeps the character.
    ''' </summary>
    Public Event QuantitàOrdinataCompleted As QuantitàOrdinataCompletedEventHandler
    
    ''' <summary>
    ''' AggiornaOrdineCompleted follows the common pattern. Handlers can be detached at any time
    ''' with RemoveHandler, using the same delegate instance that was added.
    ''' </summary>
    Public Event AggiornaOrdineCompleted As AggiornaOrdineCompletedEventHandler
    
    Public Event ImpostaScontoArticoliMultipliCompleted As ImpostaScontoArticoliMultipliCompletedEventHandler
    
    Public Event DeleteArticoloOrdineCompleted As DeleteArticoloOrdineCompletedEventHandler
    
    Public Event DeleteAllArticoliOrdineCompleted As DeleteAllArticoliOrdineCompletedEventHandler
    
    Public Event ImportoTotaleArticoliOrdineCompleted As ImportoTotaleArticoliOrdineCompletedEventHandler
    
    Public Event GetRiepilogoOrdineCompleted As GetRiepilogoOrdineCompletedEventHandler
    
    Public Event IndirizzoDefinitoCompleted As IndirizzoDefinitoCompletedEventHandler
    
    ''' <summary>
    ''' AddPreventivoCompleted is the unnumbered member of its pair and has its own handler type.
    ''' </summary>
    Public Event AddPreventivoCompleted As AddPreventivoCompletedEventHandler
    
    ''' <summary>
    ''' AddPreventivo2Completed fires only for AddPreventivo2 calls, not for AddPreventivo.
    ''' </summary>
    Public Event AddPreventivo2Completed As AddPreventivo2CompletedEventHandler
    
    ''' <summary>
    ''' IsOrdineFatturatoCompleted, AddFatturaCompleted and AddNotaDiCreditoCompleted are three
    ''' independent events.
    ''' </summary>
    Public Event IsOrdineFatturatoCompleted As IsOrdineFatturatoCompletedEventHandler
    
    Public Event AddFatturaCompleted As AddFatturaCompletedEventHandler
    
    Public Event AddNotaDiCreditoCompleted As AddNotaDiCreditoCompletedEventHandler
    
    Public Event IsArticoloOrdinatoCompleted As IsArticoloOrdinatoCompletedEventHandler
    
    Public Event GetTotaleOrdineCompleted As GetTotaleOrdineCompletedEventHandler
    
    Public Event GetModoPagamentoOrdineCompleted As GetModoPagamentoOrdineCompletedEventHandler
    
    Public Event SellaServer2ServerCompleted As SellaServer2ServerCompletedEventHandler
    
    Public Event SellaRedirectCompleted As SellaRedirectCompletedEventHandler
    
    ''' <summary>
    ''' AddOtpCompleted is unrelated to the Promo events that follow, and each of them keeps its own
    ''' subscribers.
    ''' </summary>
    Public Event AddOtpCompleted As AddOtpCompletedEventHandler
    
    Public Event AddPromoCompleted As AddPromoCompletedEventHandler
    
    Public Event UpdatePromoCompleted As UpdatePromoCompletedEventHandler
    
    Public Event DeletePromoCompleted As DeletePromoCompletedEventHandler
    
    ''' <summary>
    ''' GetDettaglioCarrelloCompleted is a separate event from GetDettaglioOrdineCompleted, even
    ''' though the two names differ only in their last word.
    ''' </summary>
    Public Event GetDettaglioCarrelloCompleted As GetDettaglioCarrelloCompletedEventHandler
    
    Public Event GetDettaglioModuliCarrelloCompleted As GetDettaglioModuliCarrelloCompletedEventHandler
    
    Public Event CreaCarrelloCompleted As CreaCarrelloCompletedEventHandler
    
    Public Event AddArticoloCarrelloCompleted As AddArticoloCarrelloCompletedEventHandler
    
    Public Event AddArticoloModuloCarrelloCompleted As AddArticoloModuloCarrelloCompletedEventHandler
    
    Public Event DeleteArticoloCarrelloCompleted As DeleteArticoloCarrelloCompletedEventHandler
    
    Public Event DeleteCarrelloCompleted As DeleteCarrelloCompletedEventHandler
    
    ''' <summary>
    ''' GetDocumentiCompleted and GetDocumentoCompleted differ by one letter. Subscribing to the
    ''' wrong one compiles, and the handler then never runs for the intended call.
    ''' </summary>
    Public Event GetDocumentiCompleted As GetDocumentiCompletedEventHandler
    
    Public Event GetDocumentoCompleted As GetDocumentoCompletedEventHandler
    
    Public Event AddDocumentoCompleted As AddDocumentoCompletedEventHandler
    
    Public Event GetElencoDocumentiCompleted As GetElencoDocumentiCompletedEventHandler
    
    Public Event DeleteDocumentoCompleted As DeleteDocumentoCompletedEventHandler
    
    Public Event GetDocumentoIDCompleted As GetDocumentoIDCompletedEventHandler
    
    Public Event GetClienteFromDocumentoCompleted As GetClienteFromDocumentoCompletedEventHandler
    
    ''' <summary>
    ''' UpdateDocumentoCompleted is an instance event. Setting a WithEvents variable to Nothing
    ''' detaches any Handles-based handler for it.
    ''' </summary>
    Public Event UpdateDocumentoCompleted As UpdateDocumentoCompletedEventHandler
    
    Public Event GetDurataTipoDocumentoCompleted As GetDurataTipoDocumentoCompletedEventHandler
    
    Public Event GetPercorsoDocumentiCompleted As GetPercorsoDocumentiCompletedEventHandler
    
    Public Event GetDocFilePathCompleted As GetDocFilePathCompletedEventHandler
    
    Public Event InviaDocumentoCompleted As InviaDocumentoCompletedEventHandler
    
    ''' <summary>
    ''' RiservaFatturaCompleted and GetFattureCompleted keep separate handler lists.
    ''' </summary>
    Public Event RiservaFatturaCompleted As RiservaFatturaCompletedEventHandler
    
    Public Event GetLimitiAnniFattureCompleted As GetLimitiAnniFattureCompletedEventHandler
    
    Public Event GetFattureCompleted As GetFattureCompletedEventHandler
    
    Public Event GetStatoRinnovoCompleted As GetStatoRinnovoCompletedEventHandler
    
    Public Event DataScadenzaRinnovoCompleted As DataScadenzaRinnovoCompletedEventHandler
    
    Public Event GetDatiRinnoviCompleted As GetDatiRinnoviCompletedEventHandler
    
    Public Event GetRiepilogoDatiRinnoviCompleted As GetRiepilogoDatiRinnoviCompletedEventHandler
    
    ''' <summary>
    ''' AddRinnovoCompleted is the unnumbered member of the AddRinnovo pair.
    ''' </summary>
    Public Event AddRinnovoCompleted As AddRinnovoCompletedEventHandler
    
    ''' <summary>
    ''' AddRinnovo2Completed fires only for AddRinnovo2 calls, not for AddRinnovo.
    ''' </summary>
    Public Event AddRinnovo2Completed As AddRinnovo2CompletedEventHandler
    
    ''' <summary>
    ''' GetOpzioniRinnoviCompleted handlers run on the raising thread. Work that touches
    ''' user-interface controls must run on the thread that owns them.
    ''' </summary>
    Public Event GetOpzioniRinnoviCompleted As GetOpzioniRinnoviCompletedEventHandler
    
    Public Event ModificaStatoRinnovoCompleted As ModificaStatoRinnovoCompletedEventHandler
    
    Public Event GetListaClientiLicenzeScaduteCompleted As GetListaClientiLicenzeScaduteCompletedEventHandler
    
    Public Event GetCostoClientiNonRinnovabiliCompleted As GetCostoClientiNonRinnovabiliCompletedEventHandler
    
    ''' <summary>
    ''' CheckConnectionCompleted only reports completion. Declaring or subscribing to it starts no
    ''' call.
    ''' </summary>
    Public Event CheckConnectionCompleted As CheckConnectionCompletedEventHandler
    
    ''' <summary>
    ''' LoginCompleted and LogoutCompleted are separate events. A handler that should observe both
    ''' must be attached to each.
    ''' </summary>
    Public Event LoginCompleted As LoginCompletedEventHandler
    
    ''' <summary>
    ''' Since a subscription holds the subscriber alive, a handler added to LogoutCompleted keeps
    ''' its object reachable until it is removed or this proxy becomes unreachable.
    ''' </summary>
    Public Event LogoutCompleted As LogoutCompletedEventHandler
    
    Public Event IsOperatoreConnessoCompleted As IsOperatoreConnessoCompletedEventHandler
    
    Public Event SetStatoConnessioneCompleted As SetStatoConnessioneCompletedEventHandler
    
    Public Event CheckMainPwdCompleted As CheckMainPwdCompletedEventHandler
    
    Public Event GetDatiConnessioniCompleted As GetDatiConnessioniCompletedEventHandler
    
    ''' <summary>
    ''' ReadDataSetCompleted has its own handler type, ReadDataSetCompletedEventHandler, so its
    ''' handlers do not share a signature with GetFullTableCompleted's.
    ''' </summary>
    Public Event ReadDataSetCompleted As ReadDataSetCompletedEventHandler
    
    Public Event GetFullTableCompleted As GetFullTableCompletedEventHandler
    
    Public Event EmailUtentiCompleted As EmailUtentiCompletedEventHandler
    
    Public Event EmailContactCompleted As EmailContactCompletedEventHandler
    
    Public Event EmailNewsletterCompleted As EmailNewsletterCompletedEventHandler
    
    Public Event EmailAssistenzaCompleted As EmailAssistenzaCompletedEventHandler
    
    Public Event EmailRegistrazioneCompleted As EmailRegistrazioneCompletedEventHandler
    
    ''' <summary>
    ''' UpdateSettingCompleted and UpdateDormeToCompleted are independent. Subscribing to one does
    ''' not subscribe to the other.
    ''' </summary>
    Public Event UpdateSettingCompleted As UpdateSettingCompletedEventHandler
    
    Public Event UpdateDormeToCompleted As UpdateDormeToCompletedEventHandler
    
    ''' <summary>
    ''' GetRegioniCompleted, GetProvinceCompleted and GetComuniCompleted are three separate events,
    ''' each with its own handler type.
    ''' </summary>
    Public Event GetRegioniCompleted As GetRegioniCompletedEventHandler
    
    Public Event GetProvinceCompleted As GetProvinceCompletedEventHandler
    
    Public Event GetComuniCompleted As GetComuniCompletedEventHandler
    
    Public Event CercaComuniCompleted As CercaComuniCompletedEventHandler
    
    Public Event CercaComuniByCapCompleted As CercaComuniByCapCompletedEventHandler
    
    Public Event GetCapCompleted As GetCapCompletedEventHandler
    
    Public Event IsZonaPostaleCompleted As IsZonaPostaleCompletedEventHandler
    
    ''' <summary>
    ''' BloccoClienteCompleted and SbloccaClienteCompleted keep separate subscribers.
    ''' </summary>
    Public Event BloccoClienteCompleted As BloccoClienteCompletedEventHandler
    
    Public Event SbloccaClienteCompleted As SbloccaClienteCompletedEventHandler
    
    ''' <summary>
    ''' GetCredenzialiCliente2Completed uses its own handler type,
    ''' GetCredenzialiCliente2CompletedEventHandler.
    ''' </summary>
    Public Event GetCredenzialiCliente2Completed As GetCredenzialiCliente2CompletedEventHandler
    
    ''' <summary>
    ''' GetClienteCompleted differs from GetClienteFromDocumentoCompleted and
    ''' GetClienteFromOrdineCompleted. A handler on the shorter name receives none of theirs.
    ''' </summary>
    Public Event GetClienteCompleted As GetClienteCompletedEventHandler
    
    Public Event CodiceClienteDisponibileCompleted As CodiceClienteDisponibileCompletedEventHandler
    
    Public Event AddClienteCompleted As AddClienteCompletedEventHandler
    
    Public Event AddClienteSenzaCodiceCompleted As AddClienteSenzaCodiceCompletedEventHandler
    
    Public Event UpdateClienteCompleted As UpdateClienteCompletedEventHandler
    
    ''' <summary>
    ''' GetListaClientiCompleted and GetListaClientiOperatoreCompleted use different handler types
    ''' and separate handler lists.
    ''' </summary>
    Public Event GetListaClientiCompleted As GetListaClientiCompletedEventHandler
    
    Public Event GetListaClientiOperatoreCompleted As GetListaClientiOperatoreCompletedEventHandler
    
    Public Event DeleteClienteCompleted As DeleteClienteCompletedEventHandler
    
    Public Event IsClienteEliminabileCompleted As IsClienteEliminabileCompletedEventHandler
    
    Public Event IsClienteItalianoCompleted As IsClienteItalianoCompletedEventHandler
    
    Public Event InviaEmailClienteCompleted As InviaEmailClienteCompletedEventHandler
    
    Public Event GetClientiCompleannoCompleted As GetClientiCompleannoCompletedEventHandler
    
    ''' <summary>
    ''' AddIndirizzoCompleted and the other Indirizzo events each have their own handler list.
    ''' </summary>
    Public Event AddIndirizzoCompleted As AddIndirizzoCompletedEventHandler
    
    Public Event GetIndirizziCompleted As GetIndirizziCompletedEventHandler
    
    Public Event GetIndirizziSinteticiCompleted As GetIndirizziSinteticiCompletedEventHandler
    
    Public Event UpdateIndirizzoCompleted As UpdateIndirizzoCompletedEventHandler
    
    Public Event DeleteIndirizzoCompleted As DeleteIndirizzoCompletedEventHandler
    
    Public Event TipiIndirizzoDisponibiliCompleted As TipiIndirizzoDisponibiliCompletedEventHandler
    
    ''' <summary>
    ''' The event name contains "à". The same spelling and file-encoding rule as
    ''' GetLocalitàCompleta applies to any code that handles it.
    ''' </summary>
    Public Event GetLocalitàCompletaCompleted As GetLocalitàCompletaCompletedEventHandler
    
    ''' <summary>
    ''' GetRecapitiCompleted is the unnumbered event of the GetRecapiti pair.
    ''' </summary>
    Public Event GetRecapitiCompleted As GetRecapitiCompletedEventHandler
    
    ''' <summary>
    ''' GetRecapiti2Completed and GetRecapitiCompleted are separate events. A handler on one
    ''' does not observe the other's completions.
    ''' </summary>
    Public Event GetRecapiti2Completed As GetRecapiti2CompletedEventHandler
    
    ''' <summary>
    ''' UpdateRecapitoCompleted, AddRecapitoCompleted and DeleteRecapitoCompleted are independent
    ''' events with their own handler types.
    ''' </summary>
    Public Event UpdateRecapitoCompleted As UpdateRecapitoCompletedEventHandler
    
    Public Event AddRecapitoCompleted As AddRecapitoCompletedEventHandler
    
    Public Event DeleteRecapitoCompleted As DeleteRecapitoCompletedEventHandler
    
    Public Event HasRecapitoCompleted As HasRecapitoCompletedEventHandler
    
    Public Event HasMobilePhoneCompleted As HasMobilePhoneCompletedEventHandler
    
    Public Event HasEmailCompleted As HasEmailCompletedEventHandler
    
    Public Event HasFaxCompleted As HasFaxCompletedEventHandler
    
    Public Event HasTelephoneCompleted As HasTelephoneCompletedEventHandler
    
    ''' <summary>
    ''' CercaClienteCompleted and CercaClienteOperatoreCompleted are separate. Code that can issue
    ''' either search needs a handler on each.
    ''' </summary>
    Public Event CercaClienteCompleted As CercaClienteCompletedEventHandler
    
    Public Event CercaClienteOperatoreCompleted As CercaClienteOperatoreCompletedEventHandler
    
    Public Event GetOrdineCompleted As GetOrdineCompletedEventHandler
    
    Public Event GetClienteFromOrdineCompleted As GetClienteFromOrdineCompletedEventHandler
    
    Public Event GetStatoOrdineCompleted As GetStatoOrdineCompletedEventHandler
    
    ''' <summary>
    ''' GetOrdiniCompleted and GetOrdineCompleted differ by one letter. A handler attached to the
    ''' wrong one compiles but never runs for the intended call.
    ''' </summary>
    Public Event GetOrdiniCompleted As GetOrdiniCompletedEventHandler
    
    Public Event GetCodiceUltimoOrdineCompleted As GetCodiceUltimoOrdineCompletedEventHandler
    
    Public Event GetListaOrdiniCompleted As GetListaOrdiniCompletedEventHandler
    
    Public Event GetListaOrdiniOperatoriCompleted As GetListaOrdiniOperatoriCompletedEventHandler
    
    Public Event IsOrdineRinnovoCompleted As IsOrdineRinnovoCompletedEventHandler
    
    ''' <summary>
    ''' AddOrdineCompleted, AddOrdineModuliCompleted and the AddOrdineGratuito events below each
    ''' keep their own handler lists.
    ''' </summary>
    Public Event AddOrdineCompleted As AddOrdineCompletedEventHandler
    
    Public Event AddOrdineModuliCompleted As AddOrdineModuliCompletedEventHandler
    
    Public Event IsOrdineModuliCompleted As IsOrdineModuliCompletedEventHandler
    
    ''' <summary>
    ''' AddOrdineGratuitoCompleted is the unnumbered member of its pair.
    ''' </summary>
    Public Event AddOrdineGratuitoCompleted As AddOrdineGratuitoCompletedEventHandler
    
    ''' <summary>
    ''' AddOrdineGratuito2Completed is independent of AddOrdineGratuitoCompleted, and each has
    ''' its own handler type.
    ''' </summary>
    Public Event AddOrdineGratuito2Completed As AddOrdineGratuito2CompletedEventHandler
    
    ''' <summary>
    ''' DeleteOrdineCompleted and DeleteOrdiniApertiClienteCompleted are unrelated events, each with
    ''' its own subscribers.
    ''' </summary>
    Public Event DeleteOrdineCompleted As DeleteOrdineCompletedEventHandler
    
    Public Event DeleteOrdiniApertiClienteCompleted As DeleteOrdiniApertiClienteCompletedEventHandler
    
    Public Event UpdateOrdineCompleted As UpdateOrdineCompletedEventHandler
    
    ''' <summary>
    ''' TrasformaPreventivoCompleted is the last event in the class. Like every event here, it gets
    ''' a hidden TrasformaPreventivoCompletedEvent backing field, which no other member may reuse as
    ''' a name.
    ''' </summary>
    Public Event TrasformaPreventivoCompleted As TrasformaPreventivoCompletedEventHandler
    
End Class
