' Declares a version-check contract: two parameterless check methods, CheckUpdates and
' CheckAsyncUpdates, a complete event whose handler receives CheckVersionEventArgs, and read-only
' properties that an implementation exposes for a check's outcome and state.
Imports Dormeto.AutoupdateCheck.info.dormeto.www
Namespace Global.Dormeto.AutoupdateCheck

    Public Interface ICheckVersion
        Event complete As CompleteHandler
        Overloads Sub CheckUpdates()
        Overloads Sub CheckAsyncUpdates()
        ReadOnly Property Errore As String
        ReadOnly Property Aggiornabile As Boolean
        ReadOnly Property VersioneAggiornmento As String
        ReadOnly Property UrlDownload As String
        ReadOnly Property IsInizialized As Boolean
        ReadOnly Property IsAsync As Boolean
        ReadOnly Property AggiornamentoScadeIl As DateTime

        ''' <summary>
        ''' Nested in the interface, so code outside it refers to this delegate as
        ''' ICheckVersion.CompleteHandler.
        ''' </summary>
        Delegate Sub CompleteHandler(ByVal sender As Object, ByVal e As CheckVersionEventArgs)
    End Interface

End Namespace
