Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class [DormeToService]
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Event DataScadenzaRinnovoCompleted As DataScadenzaRinnovoCompletedEventHandler
    
    '''<remarks/>
    Public Event GetDatiRinnoviCompleted As GetDatiRinnoviCompletedEventHandler
    
    '''<remarks/>
    Public Event GetRiepilogoDatiRinnoviCompleted As GetRiepilogoDatiRinnoviCompletedEventHandler
    
    '''<remarks/>
    Public Event AddRinnovoCompleted As AddRinnovoCompletedEventHandler
    
    '''<remarks/>
    Public Event AddRinnovo2Completed As AddRinnovo2CompletedEventHandler
    
    '''<remarks/>
    Public Event GetOpzioniRinnoviCompleted As GetOpzioniRinnoviCompletedEventHandler
    
    '''<remarks/>
    Public Event ModificaStatoRinnovoCompleted As ModificaStatoRinnovoCompletedEventHandler
    
    '''<remarks/>
    Public Event GetListaClientiLicenzeScaduteCompleted As GetListaClientiLicenzeScaduteCompletedEventHandler
    
    '''<remarks/>
    Public Event GetCostoClientiNonRinnovabiliCompleted As GetCostoClientiNonRinnovabiliCompletedEventHandler
    
    '''<remarks/>
    Public Event CheckConnectionCompleted As CheckConnectionCompletedEventHandler
    
    '''<remarks/>
    Public Event LoginCompleted As LoginCompletedEventHandler
    
    '''<remarks/>
    Public Event LogoutCompleted As LogoutCompletedEventHandler
    
    '''<remarks/>
    Public Event IsOperatoreConnessoCompleted As IsOperatoreConnessoCompletedEventHandler
    
    '''<remarks/>
    Public Event SetStatoConnessioneCompleted As SetStatoConnessioneCompletedEventHandler
    
    '''<remarks/>
    Public Event CheckMainPwdCompleted As CheckMainPwdCompletedEventHandler
    
    '''<remarks/>
    Public Event GetDatiConnessioniCompleted As GetDatiConnessioniCompletedEventHandler
    
    '''<remarks/>
    Public Event ReadDataSetCompleted As ReadDataSetCompletedEventHandler
    
    '''<remarks/>
    Public Event GetFullTableCompleted As GetFullTableCompletedEventHandler
    
    '''<remarks/>
    Public Event EmailUtentiCompleted As EmailUtentiCompletedEventHandler
    
    '''<remarks/>
    Public Event EmailContactCompleted As EmailContactCompletedEventHandler
    
    '''<remarks/>
    Public Event EmailNewsletterCompleted As EmailNewsletterCompletedEventHandler
    
    '''<remarks/>
    Public Event EmailAssistenzaCompleted As EmailAssistenzaCompletedEventHandler
    
End Class
