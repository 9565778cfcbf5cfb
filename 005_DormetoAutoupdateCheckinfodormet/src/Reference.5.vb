' Declares the callback signatures for the completion events of asynchronous calls to an XML web
' service, plus the ErrorCodes enumeration that the service exchanges as an XML-serialized value.
' Each operation has one delegate named after it, which receives the object that raised the event
' as sender and an arguments object as e. Operations that return data use a matching
' ...CompletedEventArgs type, while those that return nothing use the standard
' AsyncCompletedEventArgs. A caller attaches a handler of the matching delegate type, starts the
' asynchronous call, and reads the outcome from e when the event fires. Option Strict Off allows
' implicit narrowing conversions and late binding here, and Option Explicit On still requires
' every variable to be declared.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' A handler for this event receives the raising object as sender and a
''' HasHardwareKeyCompletedEventArgs as e. Every delegate in this document has this same
''' two-parameter shape and differs only in the type of e, so the args type is what ties a delegate
''' to its operation. Renaming a delegate or its args type means updating every event declaration
''' and AddHandler site that refers to it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub HasHardwareKeyCompletedEventHandler(ByVal sender As Object, ByVal e As HasHardwareKeyCompletedEventArgs)

''' <summary>
''' sender is typed only as Object. Under Option Strict Off, a handler can call members on sender
''' without a cast and still compile. Such a late-bound call fails only at run time if the raising
''' object lacks that member, so an explicit CType to the expected type surfaces the mismatch
''' sooner.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetModoPagamentoOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As GetModoPagamentoOrdineCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetDatiCollaboratoriCompletedEventHandler(ByVal sender As Object, ByVal e As GetDatiCollaboratoriCompletedEventArgs)

''' <summary>
''' GetStatoRinnovo reads state while ModificaStatoRinnovo further down changes it, and each has its
''' own args type. A handler for one cannot be reused for the other without changing the type of its
''' e parameter.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetStatoRinnovoCompletedEventHandler(ByVal sender As Object, ByVal e As GetStatoRinnovoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetIndirizziSinteticiCompletedEventHandler(ByVal sender As Object, ByVal e As GetIndirizziSinteticiCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetInfoLicenzeCompletedEventHandler(ByVal sender As Object, ByVal e As GetInfoLicenzeCompletedEventArgs)

''' <summary>
''' GetElencoSoftware and GetElencoSoftwareCliente further down are separate events with separate
''' args types. A handler attached to one receives no completions of the other.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetElencoSoftwareCompletedEventHandler(ByVal sender As Object, ByVal e As GetElencoSoftwareCompletedEventArgs)

''' <summary>
''' Unlike the delegates above, e here is the plain AsyncCompletedEventArgs, so there is no typed
''' result to read. A handler learns the outcome only from e.Error, which is Nothing on success,
''' from e.Cancelled and from e.UserState. It must inspect Error itself to tell a failed call from a
''' completed one.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub InviaEmailClienteCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub InviaDocumentoCompletedEventHandler(ByVal sender As Object, ByVal e As InviaDocumentoCompletedEventArgs)

''' <summary>
''' GetDettaglioOrdine and GetDettaglioOrdineModuli further down differ only in their args types.
''' Copying a handler from one event to the other compiles only after its e parameter type is
''' switched to match.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetDettaglioOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As GetDettaglioOrdineCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub FormazionePostiRimanentiCompletedEventHandler(ByVal sender As Object, ByVal e As FormazionePostiRimanentiCompletedEventArgs)

''' <summary>
''' InvioNewsLetter also completes with plain AsyncCompletedEventArgs. The same holds for
''' IscrizioneNewsletter, InviaEmailConfermaAttivazioneAccount, InviaEmailAttivazioneAccount,
''' InvioNewsLetterTest and InviaEmailCredenziali further down. Including InviaEmailCliente above,
''' that makes seven operations whose handlers get no return value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub InvioNewsLetterCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetElencoCollaboratoriCompletedEventHandler(ByVal sender As Object, ByVal e As GetElencoCollaboratoriCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsSoftwareScaricabileCompletedEventHandler(ByVal sender As Object, ByVal e As IsSoftwareScaricabileCompletedEventArgs)

''' <summary>
''' GetRecapiti2 has its own delegate and args type, distinct from those of GetRecapiti further
''' down. A handler subscribed to one does not see completions of the other, so each needs its own
''' subscription with the matching e type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetRecapiti2CompletedEventHandler(ByVal sender As Object, ByVal e As GetRecapiti2CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetElencoCollaboratoriPerTipoCompletedEventHandler(ByVal sender As Object, ByVal e As GetElencoCollaboratoriPerTipoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetFaqCompletedEventHandler(ByVal sender As Object, ByVal e As GetFaqCompletedEventArgs)

''' <summary>
''' ModificaStatoRinnovo returns its outcome through a dedicated args type rather than plain
''' AsyncCompletedEventArgs. Its handler can therefore read a result as well as Error and Cancelled.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ModificaStatoRinnovoCompletedEventHandler(ByVal sender As Object, ByVal e As ModificaStatoRinnovoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetCapCompletedEventHandler(ByVal sender As Object, ByVal e As GetCapCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ImportoTotaleArticoliOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As ImportoTotaleArticoliOrdineCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsClienteItalianoCompletedEventHandler(ByVal sender As Object, ByVal e As IsClienteItalianoCompletedEventArgs)

''' <summary>
''' IsLicenzaTempo and GetScadenzaLicenzaTempo further down are independent calls with independent
''' events. If both are started, nothing in these delegates fixes which completion arrives first, so
''' a handler that needs both results must wait until each has fired.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsLicenzaTempoCompletedEventHandler(ByVal sender As Object, ByVal e As IsLicenzaTempoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetComuniCompletedEventHandler(ByVal sender As Object, ByVal e As GetComuniCompletedEventArgs)

''' <summary>
''' IsIscrittoNewsletter carries a typed result, unlike IscrizioneNewsletter further down. A handler
''' that needs a value back must come from this kind of delegate, not from one taking plain
''' AsyncCompletedEventArgs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsIscrittoNewsletterCompletedEventHandler(ByVal sender As Object, ByVal e As IsIscrittoNewsletterCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrdineCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsArticoloOrdinabileCompletedEventHandler(ByVal sender As Object, ByVal e As IsArticoloOrdinabileCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetAccountCompletedEventHandler(ByVal sender As Object, ByVal e As GetAccountCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ImportoMaturatoCollabCompletedEventHandler(ByVal sender As Object, ByVal e As ImportoMaturatoCollabCompletedEventArgs)

''' <summary>
''' IscrizioneNewsletter completes with plain AsyncCompletedEventArgs. Its handler must rely on
''' e.Error being Nothing to know the call went through.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IscrizioneNewsletterCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub InviaContrattoCompletedEventHandler(ByVal sender As Object, ByVal e As InviaContrattoCompletedEventArgs)

''' <summary>
''' GetLivelloOperatore, GetOperatoreCliente, IsOperatoreConnesso and IsClienteOperatore further
''' down each have separate delegate and args types. Code that reacts to several of them needs one
''' handler per event.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetLivelloOperatoreCompletedEventHandler(ByVal sender As Object, ByVal e As GetLivelloOperatoreCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetDatiRinnoviCompletedEventHandler(ByVal sender As Object, ByVal e As GetDatiRinnoviCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IndirizzoDefinitoCompletedEventHandler(ByVal sender As Object, ByVal e As IndirizzoDefinitoCompletedEventArgs)

''' <summary>
''' The identifier contains a non-ASCII letter, which VB accepts in names. The delegate and
''' GetLocalitàCompletaCompletedEventArgs must keep exactly the same character. The source must also
''' stay in an encoding that preserves it, or the reference to the args type no longer resolves.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetLocalitàCompletaCompletedEventHandler(ByVal sender As Object, ByVal e As GetLocalitàCompletaCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsOrdineFatturatoCompletedEventHandler(ByVal sender As Object, ByVal e As IsOrdineFatturatoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetUltimoPagamentoCollabCompletedEventHandler(ByVal sender As Object, ByVal e As GetUltimoPagamentoCollabCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub EmailContactCompletedEventHandler(ByVal sender As Object, ByVal e As EmailContactCompletedEventArgs)

''' <summary>
''' InviaEmailConfermaAttivazioneAccount and InviaEmailAttivazioneAccount further down both use
''' plain AsyncCompletedEventArgs. Their handlers have the same parameter types, yet the delegates
''' remain distinct types, each bound to its own event.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub InviaEmailConfermaAttivazioneAccountCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetNewsCompletedEventHandler(ByVal sender As Object, ByVal e As GetNewsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetScadenzaLicenzaTempoCompletedEventHandler(ByVal sender As Object, ByVal e As GetScadenzaLicenzaTempoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetDocumentoIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetDocumentoIDCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetCodiceUltimoOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As GetCodiceUltimoOrdineCompletedEventArgs)

''' <summary>
''' GetKey3 and GetKey further down are separate operations with separate args types. A handler
''' written for GetKeyCompletedEventArgs cannot be attached to this event without changing its e
''' parameter.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetKey3CompletedEventHandler(ByVal sender As Object, ByVal e As GetKey3CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetCostoClientiNonRinnovabiliCompletedEventHandler(ByVal sender As Object, ByVal e As GetCostoClientiNonRinnovabiliCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetTotaleOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As GetTotaleOrdineCompletedEventArgs)

''' <summary>
''' When several GetOrdini calls are outstanding at once, they all raise the same event. e.UserState
''' holds whatever state object the caller passed when starting the call, and it is the only value
''' here that tells one completion from another.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetOrdiniCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrdiniCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetFullTableCompletedEventHandler(ByVal sender As Object, ByVal e As GetFullTableCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetIntestazioneLicenzaCompletedEventHandler(ByVal sender As Object, ByVal e As GetIntestazioneLicenzaCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ImpostaScontoArticoliMultipliCompletedEventHandler(ByVal sender As Object, ByVal e As ImpostaScontoArticoliMultipliCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetDatiProgrammiCompletedEventHandler(ByVal sender As Object, ByVal e As GetDatiProgrammiCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetRecapitiLinguaCompletedEventHandler(ByVal sender As Object, ByVal e As GetRecapitiLinguaCompletedEventArgs)

''' <summary>
''' Login and Logout further down have distinct delegates and args types. Code that tracks a session
''' through both must subscribe to each event separately.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub LoginCompletedEventHandler(ByVal sender As Object, ByVal e As LoginCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetOpzioniRinnoviCompletedEventHandler(ByVal sender As Object, ByVal e As GetOpzioniRinnoviCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub EmailUtentiCompletedEventHandler(ByVal sender As Object, ByVal e As EmailUtentiCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsAccountValidoCompletedEventHandler(ByVal sender As Object, ByVal e As IsAccountValidoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub HasMobilePhoneCompletedEventHandler(ByVal sender As Object, ByVal e As HasMobilePhoneCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetRecapitiCompletedEventHandler(ByVal sender As Object, ByVal e As GetRecapitiCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsArticoloOrdinatoCompletedEventHandler(ByVal sender As Object, ByVal e As IsArticoloOrdinatoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetLimitiAnniFattureCompletedEventHandler(ByVal sender As Object, ByVal e As GetLimitiAnniFattureCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub InviaEmailAttivazioneAccountCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub EmailRegistrazioneCompletedEventHandler(ByVal sender As Object, ByVal e As EmailRegistrazioneCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetStatoAttivazioneCompletedEventHandler(ByVal sender As Object, ByVal e As GetStatoAttivazioneCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub HasTelephoneCompletedEventHandler(ByVal sender As Object, ByVal e As HasTelephoneCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetDurataTipoDocumentoCompletedEventHandler(ByVal sender As Object, ByVal e As GetDurataTipoDocumentoCompletedEventArgs)

''' <summary>
''' GetVersioneAutoupdate delivers its answer through GetVersioneAutoupdateCompletedEventArgs. A
''' handler should check e.Error and e.Cancelled before using the result, because a failed or
''' cancelled call still raises the event.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetVersioneAutoupdateCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersioneAutoupdateCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsOrdineModuliCompletedEventHandler(ByVal sender As Object, ByVal e As IsOrdineModuliCompletedEventArgs)

''' <summary>
''' InvioNewsLetterTest completes with plain AsyncCompletedEventArgs, just as InvioNewsLetter does,
''' although the two remain distinct delegate types. A handler with the right parameters can be
''' attached to both events, but each event needs its own AddHandler.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub InvioNewsLetterTestCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsAccountEsistenteCompletedEventHandler(ByVal sender As Object, ByVal e As IsAccountEsistenteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetElencoDocumentiCompletedEventHandler(ByVal sender As Object, ByVal e As GetElencoDocumentiCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsArticoloPresenteCompletedEventHandler(ByVal sender As Object, ByVal e As IsArticoloPresenteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetRegioniCompletedEventHandler(ByVal sender As Object, ByVal e As GetRegioniCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsUserIDEsistenteCompletedEventHandler(ByVal sender As Object, ByVal e As IsUserIDEsistenteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsClienteEliminabileCompletedEventHandler(ByVal sender As Object, ByVal e As IsClienteEliminabileCompletedEventArgs)

''' <summary>
''' GetElencoSoftwareCliente pairs with GetElencoSoftware above. The two cannot share a handler
''' unless it takes a common base of both args types as its e parameter.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetElencoSoftwareClienteCompletedEventHandler(ByVal sender As Object, ByVal e As GetElencoSoftwareClienteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsZonaPostaleCompletedEventHandler(ByVal sender As Object, ByVal e As IsZonaPostaleCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetIndirizziCompletedEventHandler(ByVal sender As Object, ByVal e As GetIndirizziCompletedEventArgs)

''' <summary>
''' GetLinguaCliente2 has no unnumbered counterpart among the delegates declared here. Its args type
''' is GetLinguaCliente2CompletedEventArgs and must be named exactly so.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetLinguaCliente2CompletedEventHandler(ByVal sender As Object, ByVal e As GetLinguaCliente2CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub LicenseExistsCompletedEventHandler(ByVal sender As Object, ByVal e As LicenseExistsCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetOperatoreClienteCompletedEventHandler(ByVal sender As Object, ByVal e As GetOperatoreClienteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetListaClientiOperatoreCompletedEventHandler(ByVal sender As Object, ByVal e As GetListaClientiOperatoreCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetClienteCompletedEventHandler(ByVal sender As Object, ByVal e As GetClienteCompletedEventArgs)

''' <summary>
''' GetCredenzialiCliente2 follows the same one-delegate-per-operation rule. Its handler receives
''' GetCredenzialiCliente2CompletedEventArgs and nothing else.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetCredenzialiCliente2CompletedEventHandler(ByVal sender As Object, ByVal e As GetCredenzialiCliente2CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetClienteFromDocumentoCompletedEventHandler(ByVal sender As Object, ByVal e As GetClienteFromDocumentoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetClienteFromOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As GetClienteFromOrdineCompletedEventArgs)

''' <summary>
''' Logout has its own args type rather than plain AsyncCompletedEventArgs, so its handler can read
''' a result in addition to Error and Cancelled.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub LogoutCompletedEventHandler(ByVal sender As Object, ByVal e As LogoutCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsOperatoreConnessoCompletedEventHandler(ByVal sender As Object, ByVal e As IsOperatoreConnessoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsClienteOperatoreCompletedEventHandler(ByVal sender As Object, ByVal e As IsClienteOperatoreCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetFattureCompletedEventHandler(ByVal sender As Object, ByVal e As GetFattureCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetUserIDFromAccountCompletedEventHandler(ByVal sender As Object, ByVal e As GetUserIDFromAccountCompletedEventArgs)

''' <summary>
''' GetKey is separate from GetKey3 above. Renaming either one requires renaming its args type in
''' step, because each delegate refers to its args type by name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetKeyCompletedEventHandler(ByVal sender As Object, ByVal e As GetKeyCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetDocumentiCompletedEventHandler(ByVal sender As Object, ByVal e As GetDocumentiCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetDocumentoCompletedEventHandler(ByVal sender As Object, ByVal e As GetDocumentoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetPartecipantiFormazioneCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartecipantiFormazioneCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IscrittiNewsletterCompletedEventHandler(ByVal sender As Object, ByVal e As IscrittiNewsletterCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetOrdiniCollaboratoriCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrdiniCollaboratoriCompletedEventArgs)

''' <summary>
''' IsTicketGenerabile2 and IsTicketGenerabile at the end of the document are distinct events. A
''' handler attached to one never receives the other's completion.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsTicketGenerabile2CompletedEventHandler(ByVal sender As Object, ByVal e As IsTicketGenerabile2CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetHardKeysCompletedEventHandler(ByVal sender As Object, ByVal e As GetHardKeysCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub HasFaxCompletedEventHandler(ByVal sender As Object, ByVal e As HasFaxCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetUtilizziImpropriCompletedEventHandler(ByVal sender As Object, ByVal e As GetUtilizziImpropriCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetEmailsItaCompletedEventHandler(ByVal sender As Object, ByVal e As GetEmailsItaCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetListaSoftwareHardKeyCompletedEventHandler(ByVal sender As Object, ByVal e As GetListaSoftwareHardKeyCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsClienteSenzaAttivazioniCompletedEventHandler(ByVal sender As Object, ByVal e As IsClienteSenzaAttivazioniCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetClientiCompleannoCompletedEventHandler(ByVal sender As Object, ByVal e As GetClientiCompleannoCompletedEventArgs)

''' <summary>
''' InviaEmailCredenziali is the last delegate that takes plain AsyncCompletedEventArgs. Every
''' delegate after it uses a dedicated args type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub InviaEmailCredenzialiCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetListaOrdiniOperatoriCompletedEventHandler(ByVal sender As Object, ByVal e As GetListaOrdiniOperatoriCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetPercorsoDocumentiCompletedEventHandler(ByVal sender As Object, ByVal e As GetPercorsoDocumentiCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetDatiConnessioniCompletedEventHandler(ByVal sender As Object, ByVal e As GetDatiConnessioniCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub HasEmailCompletedEventHandler(ByVal sender As Object, ByVal e As HasEmailCompletedEventArgs)

''' <summary>
''' HasHardwareKeyType is separate from HasHardwareKey at the top. Each handler must use its own
''' args type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub HasHardwareKeyTypeCompletedEventHandler(ByVal sender As Object, ByVal e As HasHardwareKeyTypeCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetDocFilePathCompletedEventHandler(ByVal sender As Object, ByVal e As GetDocFilePathCompletedEventArgs)

''' <summary>
''' GetDettaglioModuliCarrello and GetDettaglioCarrello further down differ only in args type. They
''' need separate handlers or a handler whose e parameter accepts both.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetDettaglioModuliCarrelloCompletedEventHandler(ByVal sender As Object, ByVal e As GetDettaglioModuliCarrelloCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsClienteNewsletterCompletedEventHandler(ByVal sender As Object, ByVal e As IsClienteNewsletterCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetProvinceCompletedEventHandler(ByVal sender As Object, ByVal e As GetProvinceCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetDettaglioOrdineModuliCompletedEventHandler(ByVal sender As Object, ByVal e As GetDettaglioOrdineModuliCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetListaClientiLicenzeScaduteCompletedEventHandler(ByVal sender As Object, ByVal e As GetListaClientiLicenzeScaduteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub HasRecapitoCompletedEventHandler(ByVal sender As Object, ByVal e As HasRecapitoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetPrimoSoftwareAttivoClienteCompletedEventHandler(ByVal sender As Object, ByVal e As GetPrimoSoftwareAttivoClienteCompletedEventArgs)

''' <summary>
''' GetRelativeActivationPath and GetActivationPath just below are independent events with their own
''' args types. Subscribing to one does not deliver the other's completion.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetRelativeActivationPathCompletedEventHandler(ByVal sender As Object, ByVal e As GetRelativeActivationPathCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetActivationPathCompletedEventHandler(ByVal sender As Object, ByVal e As GetActivationPathCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetRiepilogoOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As GetRiepilogoOrdineCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetDettaglioCarrelloCompletedEventHandler(ByVal sender As Object, ByVal e As GetDettaglioCarrelloCompletedEventArgs)

''' <summary>
''' GetRiepilogoDatiRinnovi has its own args type, distinct from that of GetDatiRinnovi above.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetRiepilogoDatiRinnoviCompletedEventHandler(ByVal sender As Object, ByVal e As GetRiepilogoDatiRinnoviCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub EmailAssistenzaCompletedEventHandler(ByVal sender As Object, ByVal e As EmailAssistenzaCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetTabellaModuliAcquistatiCompletedEventHandler(ByVal sender As Object, ByVal e As GetTabellaModuliAcquistatiCompletedEventArgs)

''' <summary>
''' Serializable allows runtime serialization of the enum. XmlType places it in the service's XML
''' namespace, so XmlSerializer reads and writes it as a type there. XmlSerializer writes each value
''' as its member name rather than its number, so renaming a member changes the XML and no longer
''' matches what the service sends or expects. The explicit numbers fix the values seen in code and
''' in Integer conversions.
''' </summary>
<Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum ErrorCodes
    
    ''' <summary>
    ''' No_Error is 0, which is also the default of any ErrorCodes field or variable that is never
    ''' assigned. A comparison with No_Error therefore cannot tell a value never set from a real
    ''' success.
    ''' </summary>
    No_Error = 0
    
    ''' <summary>
    ''' Values 1 to 3 share the Ordini prefix and values 4 to 7 share the Trasf prefix. The
    ''' numbering runs without gaps from 0 to 10, so converting an Integer in that range yields a
    ''' named member. CType also accepts any other Integer without error, producing a value that
    ''' matches no name.
    ''' </summary>
    Ordini_Dati_Non_Specificati = 1
    
    Ordini_Stato_Valore_Massimo = 2
    
    Ordini_Indirizzo_Fatturazione_Mancante = 3
    
    Trasf_Cliente_Bloccato = 4
    
    Trasf_Stato_Non_Trasferibile = 5
    
    Trasf_Articoli_Incompatibili = 6
    
    Trasf_Ordine_Rinnono_Non_Trasferibile = 7
    
    ''' <summary>
    ''' One value covers both conditions in this member's name, so a receiver cannot tell them apart
    ''' from the code alone.
    ''' </summary>
    Password_Errata_o_Livello_Insufficiente = 8
    
    Dati_Fiscali_Assenti = 9
    
    ''' <summary>
    ''' TrasfAnnullato is the highest value, 10. Giving a new member the next number after it leaves
    ''' every existing value unchanged, while inserting members with reused numbers would make two
    ''' names share one value.
    ''' </summary>
    TrasfAnnullato = 10
End Enum

''' <summary>
''' The delegates after ErrorCodes follow the same pattern as those before it. Their position
''' relative to the enum has no effect, because types declared at namespace level can be referenced
''' regardless of declaration order.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ElencoSoftwareEspandibiliCompletedEventHandler(ByVal sender As Object, ByVal e As ElencoSoftwareEspandibiliCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub EmailNewsletterCompletedEventHandler(ByVal sender As Object, ByVal e As EmailNewsletterCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetListaClientiCompletedEventHandler(ByVal sender As Object, ByVal e As GetListaClientiCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetListaOrdiniCompletedEventHandler(ByVal sender As Object, ByVal e As GetListaOrdiniCompletedEventArgs)

''' <summary>
''' GetStatoOrdine reads an order state and IncrementoStatoOrdine just below has its own args type.
''' A handler for one cannot be reused for the other without changing the type of e.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub GetStatoOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As GetStatoOrdineCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IncrementoStatoOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As IncrementoStatoOrdineCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsAccountAttivoCompletedEventHandler(ByVal sender As Object, ByVal e As IsAccountAttivoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsIscrittoFormazioneCompletedEventHandler(ByVal sender As Object, ByVal e As IsIscrittoFormazioneCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsOrdineOperatoreCompletedEventHandler(ByVal sender As Object, ByVal e As IsOrdineOperatoreCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsOrdineRinnovoCompletedEventHandler(ByVal sender As Object, ByVal e As IsOrdineRinnovoCompletedEventArgs)

''' <summary>
''' IsTicketGenerabile completes separately from IsTicketGenerabile2 above. If both are started,
''' each event must be handled on its own, and UserState can relate each completion to its call.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub IsTicketGenerabileCompletedEventHandler(ByVal sender As Object, ByVal e As IsTicketGenerabileCompletedEventArgs)
