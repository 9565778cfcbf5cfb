' Wraps a SOAP web service as a client proxy whose endpoint is read from application settings when
' it is constructed. The class shadows Url and UseDefaultCredentials so the two stay linked.
' Default credentials are switched on automatically only for a URL that
' IsLocalFileSystemWebService accepts. A private flag records whether the current credential
' choice came from a caller, and a later Url change checks that flag before clearing the setting.
' A completion event is declared for each asynchronous service operation.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class DormeToService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' False only while default credentials were enabled by the constructor itself; any assignment
    ''' through UseDefaultCredentials sets it to True.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    ''' <summary>
    ''' Reads the endpoint from settings, then derives the credential state from that URL.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.Url = My.MySettings.Default.DllAutoAggiornamento_info_dormeto_www_DormeToService
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            Me.UseDefaultCredentials = true
            ' The assignment above goes through the shadowing property, which marks the choice as
            ' explicit, so the flag must be reset here afterwards.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' For any other URL, the flag is True, so later Url changes never alter the credential
            ' setting.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows the base property, so code holding a base-typed reference sets the URL without this
    ''' check.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' The old MyBase.Url is tested before it is replaced. For example, automatic True
            ' followed by a rejected URL becomes False, while a caller's explicit True is kept.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                MyBase.UseDefaultCredentials = false
            End If
            MyBase.Url = value
        End Set
    End Property
    
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' Any caller assignment, even False, counts as explicit and stops later Url changes
            ' from touching the credentials.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    '''<remarks/>
    Public Event TicketCloseCompleted As TicketCloseCompletedEventHandler
    
    '''<remarks/>
    Public Event TicketDeleteCompleted As TicketDeleteCompletedEventHandler
    
    '''<remarks/>
    Public Event IsTicketGenerabileCompleted As IsTicketGenerabileCompletedEventHandler
    
    '''<remarks/>
    Public Event IsTicketGenerabile2Completed As IsTicketGenerabile2CompletedEventHandler
    
    '''<remarks/>
    Public Event GetPrimoSoftwareAttivoClienteCompleted As GetPrimoSoftwareAttivoClienteCompletedEventHandler
    
    '''<remarks/>
    Public Event TicketMainUpdateCompleted As TicketMainUpdateCompletedEventHandler
    
    '''<remarks/>
    Public Event TicketDetailUpdateCompleted As TicketDetailUpdateCompletedEventHandler
    
    '''<remarks/>
    Public Event TicketDetailDeleteCompleted As TicketDetailDeleteCompletedEventHandler
    
    '''<remarks/>
    Public Event AddFeedbackCompleted As AddFeedbackCompletedEventHandler
    
    '''<remarks/>
    Public Event SetFeedbackPrivatoCompleted As SetFeedbackPrivatoCompletedEventHandler
    
    '''<remarks/>
    Public Event GetDatiProgrammiCompleted As GetDatiProgrammiCompletedEventHandler
    
    '''<remarks/>
    Public Event NotificaDatiAccountCompleted As NotificaDatiAccountCompletedEventHandler
    
    '''<remarks/>
    Public Event GetVersioneAutoupdateCompleted As GetVersioneAutoupdateCompletedEventHandler
    
    '''<remarks/>
    Public Event IsSoftwareScaricabileCompleted As IsSoftwareScaricabileCompletedEventHandler
    
    '''<remarks/>
    Public Event GetEmailsItaCompleted As GetEmailsItaCompletedEventHandler
    
    '''<remarks/>
    Public Event GetRecapitiLinguaCompleted As GetRecapitiLinguaCompletedEventHandler
    
    '''<remarks/>
    Public Event SendContactCompleted As SendContactCompletedEventHandler
    
    '''<remarks/>
    Public Event GetElencoCollaboratoriCompleted As GetElencoCollaboratoriCompletedEventHandler
    
    '''<remarks/>
    Public Event GetElencoCollaboratoriPerTipoCompleted As GetElencoCollaboratoriPerTipoCompletedEventHandler
    
    '''<remarks/>
    Public Event GetDatiCollaboratoriCompleted As GetDatiCollaboratoriCompletedEventHandler
    
    '''<remarks/>
    Public Event GetOrdiniCollaboratoriCompleted As GetOrdiniCollaboratoriCompletedEventHandler
    
End Class
