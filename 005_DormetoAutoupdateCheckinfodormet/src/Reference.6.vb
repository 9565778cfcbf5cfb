Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Completion callback for an operation that returns nothing. The base AsyncCompletedEventArgs
''' reports only Error, Cancelled and UserState, so a handler must test e.Error before treating the
''' call as done: a failed request still ends in this callback rather than in an exception at the
''' call site.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub NotificaDatiAccountCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Takes a typed args object instead of the base class, which shows that the remote operation
''' yields a value. The accented identifier is a legal VB name, and renaming the args class means
''' renaming it here too.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub QuantitàOrdinataCompletedEventHandler(ByVal sender As Object, ByVal e As QuantitàOrdinataCompletedEventArgs)

''' <summary>
''' A handler of this shape is attached with AddHandler to the matching completion event. Attaching
''' it twice makes it run twice per response, so code that subscribes on every call should remove
''' the previous handler first.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub QueryOrdineRivCollabCompletedEventHandler(ByVal sender As Object, ByVal e As QueryOrdineRivCollabCompletedEventArgs)

''' <summary>
''' Result-bearing callback. When several calls of this operation overlap, e.UserState, which holds
''' the object passed when the call started, is the only way to pair this callback with its request.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ReadDataSetCompletedEventHandler(ByVal sender As Object, ByVal e As ReadDataSetCompletedEventArgs)

''' <summary>
''' Typed completion. If the completion is raised through HttpWebClientProtocol.InvokeAsync, this
''' handler runs on the SynchronizationContext that was current when the call began, such as the UI
''' thread of a Windows Forms app.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ReadHtmlPageCompletedEventHandler(ByVal sender As Object, ByVal e As ReadHtmlPageCompletedEventArgs)

''' <summary>
''' No value comes back, so success is known only when e.Error is Nothing and e.Cancelled is False.
''' Both flags need checking, because cancellation is reported through its own flag.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub RemoveAllSetupActivationCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Has the same void signature as the handlers around it. One method with this exact signature can
''' therefore be attached to several such events, telling them apart by sender or e.UserState.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ResetContatoriCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Void completion. VB's relaxed delegate conversion lets a handler declare e As Object, but
''' declaring it as AsyncCompletedEventArgs keeps access to Error and Cancelled checked at compile
''' time instead of late bound.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub ResetHardKeyCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Void completion. An exception thrown inside this handler propagates on the thread that raises
''' the event, not back to the code that started the call, so handlers should catch their own
''' errors.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub RichiestaAssistenzaCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Typed completion. If the reply is a RisultatoAttivazione value, compare it by member, such as
''' MaxAttivazioniRaggiunte, rather than by its number 5. Only the name travels in the XML, and
''' reordering the enum would shift the number.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub RichiestaAttivazioneCompletedEventHandler(ByVal sender As Object, ByVal e As RichiestaAttivazioneCompletedEventArgs)

''' <summary>
''' Void completion. The event fires once for each started call, so counting completions against
''' calls started is enough to know when a batch of these requests has finished.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub RimozioneNewsletterCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Result-bearing completion. e.UserState returns the same object given when the call began, so
''' using a fresh object per call keeps overlapping requests apart, while reusing one token makes
''' them indistinguishable.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub RiservaFatturaCompletedEventHandler(ByVal sender As Object, ByVal e As RiservaFatturaCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum RisultatoAttivazione
    
    '''<remarks/>
    SoftwareAttivabile
    
    '''<remarks/>
    IdentitàSconosciuta
    
    '''<remarks/>
    IdentitàNonValida
    
    '''<remarks/>
    SoftwareNonAttivabile
    
    '''<remarks/>
    HardwareBloccato
    
    '''<remarks/>
    MaxAttivazioniRaggiunte
End Enum

''' <summary>
''' A delegate type, not an event: it only fixes the handler signature. Removing or changing it
''' breaks any event declared As this type and every handler written for that event.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SbloccaClienteCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Void completion. sender is typed Object, so reaching the caller's members through it needs a
''' cast; under Option Strict Off it works by late binding instead, which fails only at run time if
''' the member is absent.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SbloccaPCCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' The four Scheduled_ handlers share one void shape. A single routine can serve all four if it
''' learns which event fired from e.UserState or a captured value, since the args carry no operation
''' name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub Scheduled_DailyCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Void completion. If an hourly call overlaps the previous one, two callbacks of this type may
''' arrive in either order, so e.UserState is needed to pair them with their requests.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub Scheduled_HourlyCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Void completion. e.Error holds the transport or SOAP failure, and a handler that ignores it
''' treats a failed run as finished.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub Scheduled_MonthlyCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Same void shape as the daily, hourly and monthly handlers. Renaming it must be mirrored wherever
''' a completion event is declared As this type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub Scheduled_WeeklyCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Takes a typed args object and so returns a value, unlike SellaServer2Server below, whose
''' completion carries only status.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SellaRedirectCompletedEventHandler(ByVal sender As Object, ByVal e As SellaRedirectCompletedEventArgs)

''' <summary>
''' Void completion. The only signal of success is the absence of an error and of cancellation.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SellaServer2ServerCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Void completion. The handler receives no result, so any data the caller needs afterwards must
''' travel in e.UserState.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SendContactCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Typed completion. Unlike SendContact above, it carries a reply of its own args type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SendPassportCompletedEventHandler(ByVal sender As Object, ByVal e As SendPassportCompletedEventArgs)

''' <summary>
''' Typed completion. Despite the Set prefix, this operation returns a value, as its args type
''' shows; seven of the ten Set handlers here use the base args and return nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SetClienteOperatoreCompletedEventHandler(ByVal sender As Object, ByVal e As SetClienteOperatoreCompletedEventArgs)

''' <summary>
''' Void completion, unlike SetClienteOperatore and SetFeedbackPrivato on either side of it. A
''' handler cannot read the stored value from e and must keep it itself.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SetContatoreCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Typed completion whose args type carries the operation's return value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SetFeedbackPrivatoCompletedEventHandler(ByVal sender As Object, ByVal e As SetFeedbackPrivatoCompletedEventArgs)

''' <summary>
''' Void completion. SetHardKey2 and SetHardKey are separate delegate types with identical
''' signatures, so their events stay distinct even though one method can handle both.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SetHardKey2CompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Void completion for the first of the two hard-key setters.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SetHardKeyCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Void completion. Together with RimozioneNewsletter, it forms a newsletter pair in which both
''' handlers report only status.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SetIscrizioneNewsletterClienteCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Void completion. Only e.Error and e.Cancelled tell whether the call succeeded.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SetKeyCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SetSoftwareTempoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SetStatoAccountCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Typed completion, declared just before the StatoOperatore enum. Where a reply is a
''' StatoOperatore, an unset field reads as Indefinito (value 0) rather than OK (value 5), since 0
''' is every enum's default.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub SetStatoConnessioneCompletedEventHandler(ByVal sender As Object, ByVal e As SetStatoConnessioneCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum StatoOperatore
    
    '''<remarks/>
    Indefinito
    
    '''<remarks/>
    Inesistente
    
    '''<remarks/>
    Disabilitato
    
    '''<remarks/>
    GiàConnesso
    
    '''<remarks/>
    CambioStatoNonRiuscito
    
    '''<remarks/>
    OK
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum StatoRinnovo
    
    '''<remarks/>
    NonRinnovabile
    
    '''<remarks/>
    RinnovabileNonScaduto
    
    '''<remarks/>
    RinnovabileScaduto
    
    '''<remarks/>
    NonScaduto
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum StatoTicket
    
    '''<remarks/>
    NonDefinito
    
    '''<remarks/>
    AttesaOperatore
    
    '''<remarks/>
    AttesaUtente
    
    '''<remarks/>
    Chiuso
End Enum

''' <summary>
''' The ticket handlers from here to TicketNew all take typed args except TicketClose, which alone
''' uses the base args and reports nothing beyond status.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketAppendAnswerCompletedEventHandler(ByVal sender As Object, ByVal e As TicketAppendAnswerCompletedEventArgs)

''' <summary>
''' Typed completion. Appends started in quick succession may complete out of order, so callers that
''' need ordering should start the next append from this handler.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketAppendIssueCompletedEventHandler(ByVal sender As Object, ByVal e As TicketAppendIssueCompletedEventArgs)

''' <summary>
''' Typed completion. Where the state is a StatoTicket, an unset value is NonDefinito (0) and Chiuso
''' is 3, but only the names reach the XML.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketChangeStateCompletedEventHandler(ByVal sender As Object, ByVal e As TicketChangeStateCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketChangeVisibilityCompletedEventHandler(ByVal sender As Object, ByVal e As TicketChangeVisibilityCompletedEventArgs)

''' <summary>
''' The only ticket handler built on the base args. The call returns no value, so e.Error and
''' e.Cancelled are the only outcome to inspect.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketCloseCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Typed completion. TicketDelete and TicketDetailDelete have distinct args types, so one handler
''' can serve both only if it declares e As Object or a type both share.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketDeleteCompletedEventHandler(ByVal sender As Object, ByVal e As TicketDeleteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketDetailDeleteCompletedEventHandler(ByVal sender As Object, ByVal e As TicketDetailDeleteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketDetailUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As TicketDetailUpdateCompletedEventArgs)

''' <summary>
''' The three list handlers that follow each have their own args type. A caller that requests
''' several lists at once gets the callbacks in arrival order, not request order.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketGetElencoCompletedEventHandler(ByVal sender As Object, ByVal e As TicketGetElencoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketGetElencoDettaglioUtenteCompletedEventHandler(ByVal sender As Object, ByVal e As TicketGetElencoDettaglioUtenteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketGetElencoUtenteCompletedEventHandler(ByVal sender As Object, ByVal e As TicketGetElencoUtenteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketIsPubblicoCompletedEventHandler(ByVal sender As Object, ByVal e As TicketIsPubblicoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketMainUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As TicketMainUpdateCompletedEventArgs)

''' <summary>
''' Typed completion. The creation call is finished only when this fires without error, so follow-up
''' calls that depend on it should start from here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TicketNewCompletedEventHandler(ByVal sender As Object, ByVal e As TicketNewCompletedEventArgs)

''' <summary>
''' Typed completion, followed by a block of enums that share one rule: the default 0 is the first
''' member, for example Telefono in TipoRecapito and Italiano in TipoLingua.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TipiIndirizzoDisponibiliCompletedEventHandler(ByVal sender As Object, ByVal e As TipiIndirizzoDisponibiliCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum TipoAttivazione
    
    '''<remarks/>
    Software
    
    '''<remarks/>
    Hardware
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum TipoDoc
    
    '''<remarks/>
    Preventivo
    
    '''<remarks/>
    Fattura
    
    '''<remarks/>
    FileDati
    
    '''<remarks/>
    RiepilogoOrdine
    
    '''<remarks/>
    NotaDiCredito
    
    '''<remarks/>
    Passport
    
    '''<remarks/>
    RemoteUpdate
    
    '''<remarks/>
    Licenza
    
    '''<remarks/>
    ContrattoLicenza
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum TipoFatture
    
    '''<remarks/>
    Tutte
    
    '''<remarks/>
    AnnoCorrente
    
    '''<remarks/>
    Anno
    
    '''<remarks/>
    MeseCorrente
    
    '''<remarks/>
    MesePrecedente
    
    '''<remarks/>
    MeseAnno
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum TipoLingua
    
    '''<remarks/>
    Italiano
    
    '''<remarks/>
    Inglese
    
    '''<remarks/>
    Spagnolo
    
    '''<remarks/>
    Francese
    
    '''<remarks/>
    Romeno
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum TipoListaOrdini
    
    '''<remarks/>
    Completa
    
    '''<remarks/>
    Preventivi
    
    '''<remarks/>
    OrdiniAperti
    
    '''<remarks/>
    OrdiniInAttesaPagamento
    
    '''<remarks/>
    OrdiniPagati
    
    '''<remarks/>
    OrdiniRinnovoInAttesaPagamento
    
    '''<remarks/>
    OrdiniRinnovoPagati
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum TipoOrdine
    
    '''<remarks/>
    Normale
    
    '''<remarks/>
    Rinnovo
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum TipoRecapito
    
    '''<remarks/>
    Telefono
    
    '''<remarks/>
    Fax
    
    '''<remarks/>
    Cellulare
    
    '''<remarks/>
    Email
    
    '''<remarks/>
    WebSite
    
    '''<remarks/>
    Skype
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum TipoRicerca
    
    '''<remarks/>
    CorrispondenzaEsatta
    
    '''<remarks/>
    IniziaPer
    
    '''<remarks/>
    Contiene
    
    '''<remarks/>
    FinisceCon
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum TipoStatoSoftware
    
    '''<remarks/>
    Regolare
    
    '''<remarks/>
    Sospeso
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Enum TipoTabellaCollaboratore
    
    '''<remarks/>
    OrdiniSviluppatori
    
    '''<remarks/>
    RinnoviSviluppatori
    
    '''<remarks/>
    OrdiniRivenditori
End Enum

''' <summary>
''' Typed completion. In TipoOrdine, Normale is 0 and Rinnovo is 1, which matters only to code that
''' stores the number, since the XML carries the name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TrasferisciLicenzeOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As TrasferisciLicenzeOrdineCompletedEventArgs)

''' <summary>
''' Typed completion. The args object is the only place the caller can read the outcome, so a
''' handler that ignores e discards the result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub TrasformaPreventivoCompletedEventHandler(ByVal sender As Object, ByVal e As TrasformaPreventivoCompletedEventArgs)

''' <summary>
''' Typed completion. When the call fails, e.Error is set and the reply should not be used, so a
''' version check should treat an error as an unknown result rather than as a current version.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UltimaVersioneSoftwareCompletedEventHandler(ByVal sender As Object, ByVal e As UltimaVersioneSoftwareCompletedEventArgs)

''' <summary>
''' The Update handlers below use both shapes: this one and UpdateAccountPassword return nothing,
''' while UpdateArticoloOrdine and UpdateArticoloOrdine2 carry typed results.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateAccountInfoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateAccountPasswordCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Typed completion with its own args class, separate from UpdateArticoloOrdine's, so the results
''' of the two operations are not interchangeable.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateArticoloOrdine2CompletedEventHandler(ByVal sender As Object, ByVal e As UpdateArticoloOrdine2CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateArticoloOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateArticoloOrdineCompletedEventArgs)

''' <summary>
''' Void completion. UpdateChangeLog and UpdateChangeLogDetail both report status only.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateChangeLogCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateChangeLogDetailCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateClienteCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateClienteCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateComunicatoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Typed completion. TipoDoc declares nine members, from Preventivo = 0 to ContrattoLicenza = 8,
''' and any document kind sent or received is written by name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateDocumentoCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateDocumentoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateFaqCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateFaqCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateFormazioneCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateDormeToCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateDormeToCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateIndirizzoCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateIndirizzoCompletedEventArgs)

''' <summary>
''' UpdateListino, UpdateListinoModuli and UpdateListinoPacchetti all report status only. A caller
''' that starts all three knows they are done only after three callbacks, each with e.Error equal to
''' Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateListinoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateListinoModuliCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateListinoPacchettiCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateNewsCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Typed completion. In TipoListaOrdini, the default 0 is Completa and OrdiniRinnovoPagati is 6,
''' which is relevant only where those numbers are stored.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateOrdineCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateOrdineCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdatePromoCompletedEventHandler(ByVal sender As Object, ByVal e As UpdatePromoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateRecapitoCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateRecapitoCompletedEventArgs)

''' <summary>
''' Void completion, paired with UpdateScontoSingoliListino below; neither handler returns a value
''' through its args.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateScontoPacchettiListinoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateScontoSingoliListinoCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateSettingCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateSettingCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateSoftwareCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UpdateSoftwareLangCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

''' <summary>
''' Typed completion for the upload. A large request can take a long time, so the callback may fire
''' well after the caller has moved on, and e.UserState is how it finds the context it belongs to.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1086.0")>  _
Public Delegate Sub UploadRUFileCompletedEventHandler(ByVal sender As Object, ByVal e As UploadRUFileCompletedEventArgs)
