' Client-side proxy methods that call a remote SOAP web service, each operation usually offered in
' up to three forms. The synchronous function uses Invoke, which blocks until the reply arrives
' and returns an object array whose first element is cast to the declared type. The asynchronous
' pair uses the event-based pattern: the short overload forwards Nothing as userState, and the
' long overload creates the operation's callback field on first use and starts InvokeAsync. The
' private On...Completed handler then turns the InvokeCompletedEventArgs into typed event
' arguments and raises the matching ...Completed event. Every call sends pw as its first SOAP
' parameter.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class DormeToService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Overloads Sub UpdateDormeToAsync(ByVal pw As String, ByVal denominazione As String, ByVal descrSede1 As String, ByVal indirizzo As String, ByVal località As String, ByVal descrSede2 As String, ByVal indirizzo2 As String, ByVal località2 As String, ByVal telefono As String, ByVal fax As String, ByVal web As String, ByVal email As String, ByVal skype As String, ByVal partitaIVA As String, ByVal codiceFiscale As String, ByVal Banca As String, ByVal ABI As String, ByVal CAB As String, ByVal conto As String, ByVal IBAN As String, ByVal respComm As String, ByVal emailUtenti As String, ByVal telAssistenza As String, ByVal emailAssistenza As String, ByVal emailRegistrazione As String, ByVal emailContact As String, ByVal emailNewsletter As String, ByVal telEN As String, ByVal telES As String, ByVal telFR As String, ByVal telRO As String, ByVal CMIH As Integer, ByVal CMIM As Integer, ByVal CMFH As Integer, ByVal CMFM As Integer, ByVal CPIH As Integer, ByVal CPIM As Integer, ByVal CPFH As Integer, ByVal CPFM As Integer, ByVal TMIH As Integer, ByVal TMIM As Integer, ByVal TMFH As Integer, ByVal TMFM As Integer, ByVal TPIH As Integer, ByVal TPIM As Integer, ByVal TPFH As Integer, ByVal TPFM As Integer, ByVal emailCntIT As String, ByVal emailCntEN As String, ByVal emailCntES As String, ByVal emailCntFR As String, ByVal emailCntRO As String, ByVal SkypeIT As String, ByVal SkypeEN As String, ByVal SkypeES As String, ByVal SkypeFR As String, ByVal SkypeRO As String)
        ' Forwards all 57 values unchanged and adds Nothing as userState, so completions started
        ' here cannot be told apart by userState in the handler, and CancelAsync cannot single
        ' them out.
        Me.UpdateDormeToAsync(pw, denominazione, descrSede1, indirizzo, località, descrSede2, indirizzo2, località2, telefono, fax, web, email, skype, partitaIVA, codiceFiscale, Banca, ABI, CAB, conto, IBAN, respComm, emailUtenti, telAssistenza, emailAssistenza, emailRegistrazione, emailContact, emailNewsletter, telEN, telES, telFR, telRO, CMIH, CMIM, CMFH, CMFM, CPIH, CPIM, CPFH, CPFM, TMIH, TMIM, TMFH, TMFM, TPIH, TPIM, TPFH, TPFM, emailCntIT, emailCntEN, emailCntES, emailCntFR, emailCntRO, SkypeIT, SkypeEN, SkypeES, SkypeFR, SkypeRO, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateDormeToAsync(ByVal pw As String, ByVal denominazione As String, ByVal descrSede1 As String, ByVal indirizzo As String, ByVal località As String, ByVal descrSede2 As String, ByVal indirizzo2 As String, ByVal località2 As String, ByVal telefono As String, ByVal fax As String, ByVal web As String, ByVal email As String, ByVal skype As String, ByVal partitaIVA As String, ByVal codiceFiscale As String, ByVal Banca As String, ByVal ABI As String, ByVal CAB As String, ByVal conto As String, ByVal IBAN As String, ByVal respComm As String, ByVal emailUtenti As String, ByVal telAssistenza As String, ByVal emailAssistenza As String, ByVal emailRegistrazione As String, ByVal emailContact As String, ByVal emailNewsletter As String, ByVal telEN As String, ByVal telES As String, ByVal telFR As String, ByVal telRO As String, ByVal CMIH As Integer, ByVal CMIM As Integer, ByVal CMFH As Integer, ByVal CMFM As Integer, ByVal CPIH As Integer, ByVal CPIM As Integer, ByVal CPFH As Integer, ByVal CPFM As Integer, ByVal TMIH As Integer, ByVal TMIM As Integer, ByVal TMFH As Integer, ByVal TMFM As Integer, ByVal TPIH As Integer, ByVal TPIM As Integer, ByVal TPFH As Integer, ByVal TPFM As Integer, ByVal emailCntIT As String, ByVal emailCntEN As String, ByVal emailCntES As String, ByVal emailCntFR As String, ByVal emailCntRO As String, ByVal SkypeIT As String, ByVal SkypeEN As String, ByVal SkypeES As String, ByVal SkypeFR As String, ByVal SkypeRO As String, ByVal userState As Object)
        ' The callback delegate is made once per proxy instance and then reused by every later
        ' UpdateDormeTo call on it.
        If (Me.UpdateDormeToOperationCompleted Is Nothing) Then
            ' AddressOf binds the private handler below as the SendOrPostCallback that InvokeAsync
            ' expects; InvokeAsync calls it once the reply, a fault or a cancellation has been
            ' processed.
            Me.UpdateDormeToOperationCompleted = AddressOf Me.OnUpdateDormeToOperationCompleted
        End If
        ' The array order must match the parameter order the service expects: 31 strings, then the
        ' 16 Integer values from CMIH to TPFM, then 10 more strings. Many adjacent parameters are
        ' strings, so swapping two of them still compiles but sends each value under the wrong
        ' element. The name string must match a method of this proxy that carries
        ' SoapDocumentMethodAttribute, because the base class looks that method up by name to
        ' build the message. The call returns at once.
        Me.InvokeAsync("UpdateDormeTo", New Object() {pw, denominazione, descrSede1, indirizzo, località, descrSede2, indirizzo2, località2, telefono, fax, web, email, skype, partitaIVA, codiceFiscale, Banca, ABI, CAB, conto, IBAN, respComm, emailUtenti, telAssistenza, emailAssistenza, emailRegistrazione, emailContact, emailNewsletter, telEN, telES, telFR, telRO, CMIH, CMIM, CMFH, CMFM, CPIH, CPIM, CPFH, CPFM, TMIH, TMIM, TMFH, TMFM, TPIH, TPIM, TPFH, TPFM, emailCntIT, emailCntEN, emailCntES, emailCntFR, emailCntRO, SkypeIT, SkypeEN, SkypeES, SkypeFR, SkypeRO}, Me.UpdateDormeToOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on completion of the UpdateDormeTo call, posted through the synchronization context
    ''' captured when InvokeAsync started, so in a UI application the event reaches handlers on the
    ''' thread that began the call.
    ''' </summary>
    Private Sub OnUpdateDormeToOperationCompleted(ByVal arg As Object)
        ' When no handler is attached, the completion is dropped, and so is any error it
        ' carries. Attach UpdateDormeToCompleted before the call starts if failures must be
        ' seen. UpdateDormeToCompletedEvent is the backing field Visual Basic creates for
        ' that event.
        If (Not (Me.UpdateDormeToCompletedEvent) Is Nothing) Then
            ' InvokeAsync hands its InvokeCompletedEventArgs to this callback as a plain Object,
            ' so the cast recovers the Results, Error, Cancelled and UserState fields.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A server fault or transport failure arrives in invokeArgs.Error instead of being
            ' thrown, and UserState returns whatever the caller passed, so handlers should check
            ' Error before using the results and can use UserState to pair replies with requests.
            RaiseEvent UpdateDormeToCompleted(Me, New UpdateDormeToCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/GetRegioni", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetRegioni(ByVal pw As String, ByVal zoneID As Integer) As System.Data.DataTable
        ' Blocks the calling thread until the response arrives or the proxy's Timeout runs out; a
        ' SOAP fault surfaces as an exception here. With wrapped literal style, the parameter
        ' names become the request's element names, so renaming zoneID would change what the
        ' service receives. For GetRegioni("x", 3), the body carries pw "x" and zoneID 3, and the
        ' return value comes back at index 0.
        Dim results() As Object = Me.Invoke("GetRegioni", New Object() {pw, zoneID})
        ' DataTable supports XML serialization, so the returned table is rebuilt from the
        ' response; if results(0) is Nothing, the cast yields Nothing and callers must allow for a
        ' missing table.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetRegioniAsync(ByVal pw As String, ByVal zoneID As Integer)
        ' Same forwarding as the other short overloads: a Nothing userState leaves concurrent
        ' GetRegioni completions indistinguishable in the handler.
        Me.GetRegioniAsync(pw, zoneID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetRegioniAsync(ByVal pw As String, ByVal zoneID As Integer, ByVal userState As Object)
        ' The callback field is checked for Nothing on every call but is only assigned on the
        ' first, so later calls reuse the same delegate.
        If (Me.GetRegioniOperationCompleted Is Nothing) Then
            Me.GetRegioniOperationCompleted = AddressOf Me.OnGetRegioniOperationCompleted
        End If
        ' Only two values go out, in the order pw, zoneID, matching the synchronous GetRegioni.
        Me.InvokeAsync("GetRegioni", New Object() {pw, zoneID}, Me.GetRegioniOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' As with the UpdateDormeTo handler, no GetRegioniCompleted subscriber means the result,
    ''' including any error, is discarded.
    ''' </summary>
    Private Sub OnGetRegioniOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetRegioniCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is passed whole to GetRegioniCompletedEventArgs, which receives the same
            ' array whose index 0 the synchronous version casts to DataTable.
            RaiseEvent GetRegioniCompleted(Me, New GetRegioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/GetProvince", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetProvince(ByVal pw As String, ByVal regioneID As Integer) As System.Data.DataTable
        ' Same request shape as GetRegioni except the integer is sent as regioneID, so the element
        ' name on the wire is regioneID.
        Dim results() As Object = Me.Invoke("GetProvince", New Object() {pw, regioneID})
        ' Returns the deserialized DataTable, or Nothing when index 0 holds no value.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetProvinceAsync(ByVal pw As String, ByVal regioneID As Integer)
        ' Forwards with a Nothing userState, so individual GetProvince calls cannot be singled out
        ' for cancelling or matching.
        Me.GetProvinceAsync(pw, regioneID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetProvinceAsync(ByVal pw As String, ByVal regioneID As Integer, ByVal userState As Object)
        ' Creates the GetProvince callback once per proxy instance; the field is independent of
        ' the other operations' callback fields.
        If (Me.GetProvinceOperationCompleted Is Nothing) Then
            Me.GetProvinceOperationCompleted = AddressOf Me.OnGetProvinceOperationCompleted
        End If
        ' Arguments go out as pw, regioneID, in the same order as the synchronous overload.
        Me.InvokeAsync("GetProvince", New Object() {pw, regioneID}, Me.GetProvinceOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetProvinceOperationCompleted(ByVal arg As Object)
        ' No subscriber to GetProvinceCompleted means the completion and any error are dropped.
        If (Not (Me.GetProvinceCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed arguments carry the raw Results array along with Error, Cancelled and the
            ' caller's UserState.
            RaiseEvent GetProvinceCompleted(Me, New GetProvinceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/GetComuni", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetComuni(ByVal pw As String, ByVal provinciaID As Integer) As System.Data.DataTable
        ' Sends provinciaID as the second wrapped element and blocks until the service replies.
        Dim results() As Object = Me.Invoke("GetComuni", New Object() {pw, provinciaID})
        ' Index 0 is the only result because GetComuni has no ByRef parameters to echo back.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetComuniAsync(ByVal pw As String, ByVal provinciaID As Integer)
        ' A Nothing userState means completions of parallel GetComuni calls carry no tag to match
        ' them.
        Me.GetComuniAsync(pw, provinciaID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetComuniAsync(ByVal pw As String, ByVal provinciaID As Integer, ByVal userState As Object)
        ' Lazily creates the GetComuni callback so repeated calls do not allocate new delegates.
        If (Me.GetComuniOperationCompleted Is Nothing) Then
            Me.GetComuniOperationCompleted = AddressOf Me.OnGetComuniOperationCompleted
        End If
        ' Argument order pw, provinciaID matches the synchronous call.
        Me.InvokeAsync("GetComuni", New Object() {pw, provinciaID}, Me.GetComuniOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetComuniOperationCompleted(ByVal arg As Object)
        ' The completion is dropped silently when GetComuniCompleted has no handlers.
        If (Not (Me.GetComuniCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the raw completion data through unchanged to the typed event arguments.
            RaiseEvent GetComuniCompleted(Me, New GetComuniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/CercaComuni", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CercaComuni(ByVal pw As String, ByVal testoRicerca As String) As System.Data.DataTable
        ' testoRicerca is sent as a string element, and the service receives it exactly as given;
        ' the proxy does no trimming or validation.
        Dim results() As Object = Me.Invoke("CercaComuni", New Object() {pw, testoRicerca})
        ' The search result arrives as a DataTable at index 0, or Nothing if the response holds
        ' none.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub CercaComuniAsync(ByVal pw As String, ByVal testoRicerca As String)
        ' Forwards with Nothing as userState, like the other short overloads.
        Me.CercaComuniAsync(pw, testoRicerca, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub CercaComuniAsync(ByVal pw As String, ByVal testoRicerca As String, ByVal userState As Object)
        ' Creates the CercaComuni callback on first use only.
        If (Me.CercaComuniOperationCompleted Is Nothing) Then
            Me.CercaComuniOperationCompleted = AddressOf Me.OnCercaComuniOperationCompleted
        End If
        ' Sends pw, testoRicerca in that order.
        Me.InvokeAsync("CercaComuni", New Object() {pw, testoRicerca}, Me.CercaComuniOperationCompleted, userState)
    End Sub
    
    Private Sub OnCercaComuniOperationCompleted(ByVal arg As Object)
        ' CercaComuniCompleted must have a subscriber before the call finishes, or the result is
        ' lost.
        If (Not (Me.CercaComuniCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds CercaComuniCompletedEventArgs from the same four fields every handler here
            ' forwards.
            RaiseEvent CercaComuniCompleted(Me, New CercaComuniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/CercaComuniByCap", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CercaComuniByCap(ByVal pw As String, ByVal cap As String) As System.Data.DataTable
        ' cap is a String, so a value such as "00100" keeps its leading zeros; as an Integer it
        ' would have gone out as 100.
        Dim results() As Object = Me.Invoke("CercaComuniByCap", New Object() {pw, cap})
        ' Cast to DataTable exactly as in CercaComuni.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub CercaComuniByCapAsync(ByVal pw As String, ByVal cap As String)
        ' A Nothing userState leaves the completion untagged.
        Me.CercaComuniByCapAsync(pw, cap, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub CercaComuniByCapAsync(ByVal pw As String, ByVal cap As String, ByVal userState As Object)
        ' Creates the CercaComuniByCap callback once per proxy instance.
        If (Me.CercaComuniByCapOperationCompleted Is Nothing) Then
            Me.CercaComuniByCapOperationCompleted = AddressOf Me.OnCercaComuniByCapOperationCompleted
        End If
        ' Sends pw, cap in that order.
        Me.InvokeAsync("CercaComuniByCap", New Object() {pw, cap}, Me.CercaComuniByCapOperationCompleted, userState)
    End Sub
    
    Private Sub OnCercaComuniByCapOperationCompleted(ByVal arg As Object)
        ' Without a CercaComuniByCapCompleted subscriber the reply is discarded.
        If (Not (Me.CercaComuniByCapCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards Results, Error, Cancelled and UserState to the typed arguments.
            RaiseEvent CercaComuniByCapCompleted(Me, New CercaComuniByCapCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/GetCap", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetCap(ByVal pw As String, ByVal comuneID As Integer) As String
        ' Sends the integer comuneID and blocks for a single String result.
        Dim results() As Object = Me.Invoke("GetCap", New Object() {pw, comuneID})
        ' CType to String leaves Nothing as Nothing, so an absent value reaches the caller as
        ' Nothing, not as an empty string.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetCapAsync(ByVal pw As String, ByVal comuneID As Integer)
        ' Forwards with Nothing as userState.
        Me.GetCapAsync(pw, comuneID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetCapAsync(ByVal pw As String, ByVal comuneID As Integer, ByVal userState As Object)
        ' Creates the GetCap callback on first use.
        If (Me.GetCapOperationCompleted Is Nothing) Then
            Me.GetCapOperationCompleted = AddressOf Me.OnGetCapOperationCompleted
        End If
        ' Arguments go out as pw, comuneID, the same layout IsZonaPostale uses.
        Me.InvokeAsync("GetCap", New Object() {pw, comuneID}, Me.GetCapOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetCapOperationCompleted(ByVal arg As Object)
        ' GetCapCompleted is raised only when it has subscribers.
        If (Not (Me.GetCapCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Carries the raw results, whose index 0 the synchronous version casts to String.
            RaiseEvent GetCapCompleted(Me, New GetCapCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/IsZonaPostale", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsZonaPostale(ByVal pw As String, ByVal comuneID As Integer) As Boolean
        ' Same request layout as GetCap, under a different operation name and action.
        Dim results() As Object = Me.Invoke("IsZonaPostale", New Object() {pw, comuneID})
        ' CType to Boolean turns a Nothing element into False under Visual Basic conversion rules,
        ' so callers cannot tell a missing value from False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub IsZonaPostaleAsync(ByVal pw As String, ByVal comuneID As Integer)
        ' Forwards with Nothing as userState.
        Me.IsZonaPostaleAsync(pw, comuneID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IsZonaPostaleAsync(ByVal pw As String, ByVal comuneID As Integer, ByVal userState As Object)
        ' Creates the IsZonaPostale callback once per proxy instance.
        If (Me.IsZonaPostaleOperationCompleted Is Nothing) Then
            Me.IsZonaPostaleOperationCompleted = AddressOf Me.OnIsZonaPostaleOperationCompleted
        End If
        ' Sends pw, comuneID in that order.
        Me.InvokeAsync("IsZonaPostale", New Object() {pw, comuneID}, Me.IsZonaPostaleOperationCompleted, userState)
    End Sub
    
    Private Sub OnIsZonaPostaleOperationCompleted(ByVal arg As Object)
        ' Completions with no IsZonaPostaleCompleted subscriber are dropped, errors included.
        If (Not (Me.IsZonaPostaleCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the completion data to IsZonaPostaleCompletedEventArgs unchanged.
            RaiseEvent IsZonaPostaleCompleted(Me, New IsZonaPostaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/BloccoCliente", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BloccoCliente(ByVal pw As String, ByVal opId As Integer, ByVal clienteId As Integer) As StatoBloccoCliente
        ' The order here is opId, then clienteId; SbloccaCliente takes the client before the
        ' operator. Both are Integer, so passing them in the wrong order compiles but sends each
        ' id under the other's element.
        Dim results() As Object = Me.Invoke("BloccoCliente", New Object() {pw, opId, clienteId})
        ' The reply is deserialized into StatoBloccoCliente, and the cast exposes it with that
        ' type.
        Return CType(results(0),StatoBloccoCliente)
    End Function
    
    '''<remarks/>
    Public Overloads Sub BloccoClienteAsync(ByVal pw As String, ByVal opId As Integer, ByVal clienteId As Integer)
        ' Forwards with Nothing as userState.
        Me.BloccoClienteAsync(pw, opId, clienteId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub BloccoClienteAsync(ByVal pw As String, ByVal opId As Integer, ByVal clienteId As Integer, ByVal userState As Object)
        ' Creates the BloccoCliente callback on first use.
        If (Me.BloccoClienteOperationCompleted Is Nothing) Then
            Me.BloccoClienteOperationCompleted = AddressOf Me.OnBloccoClienteOperationCompleted
        End If
        ' Keeps the pw, opId, clienteId order of the synchronous call.
        Me.InvokeAsync("BloccoCliente", New Object() {pw, opId, clienteId}, Me.BloccoClienteOperationCompleted, userState)
    End Sub
    
    Private Sub OnBloccoClienteOperationCompleted(ByVal arg As Object)
        ' Without a BloccoClienteCompleted subscriber the status result is lost.
        If (Not (Me.BloccoClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands the raw results to BloccoClienteCompletedEventArgs.
            RaiseEvent BloccoClienteCompleted(Me, New BloccoClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/SbloccaCliente", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub SbloccaCliente(ByVal pw As String, ByVal clienteID As Integer, ByVal operatoreID As Integer)
        ' The results array is ignored because the operation returns nothing, but a fault from
        ' Invoke still propagates as an exception. Argument order is clienteID, then operatoreID,
        ' the reverse of BloccoCliente.
        Me.Invoke("SbloccaCliente", New Object() {pw, clienteID, operatoreID})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SbloccaClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal operatoreID As Integer)
        ' Forwards with Nothing as userState.
        Me.SbloccaClienteAsync(pw, clienteID, operatoreID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SbloccaClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal operatoreID As Integer, ByVal userState As Object)
        ' Creates the SbloccaCliente callback once per proxy instance.
        If (Me.SbloccaClienteOperationCompleted Is Nothing) Then
            Me.SbloccaClienteOperationCompleted = AddressOf Me.OnSbloccaClienteOperationCompleted
        End If
        ' Sends pw, clienteID, operatoreID in the synchronous call's order.
        Me.InvokeAsync("SbloccaCliente", New Object() {pw, clienteID, operatoreID}, Me.SbloccaClienteOperationCompleted, userState)
    End Sub
    
    Private Sub OnSbloccaClienteOperationCompleted(ByVal arg As Object)
        ' Even with no return value, an unobserved completion drops any error the call produced.
        If (Not (Me.SbloccaClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' With no result to expose, the plain AsyncCompletedEventArgs is used and
            ' invokeArgs.Results is left out.
            RaiseEvent SbloccaClienteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/GetCredenzialiCliente2", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetCredenzialiCliente2(ByVal pw As String, ByVal idCliente As Integer) As CoppiaStringhe
        ' Sends idCliente and blocks until the reply arrives.
        Dim results() As Object = Me.Invoke("GetCredenzialiCliente2", New Object() {pw, idCliente})
        ' The response element is deserialized into a CoppiaStringhe, and the cast returns it with
        ' that type.
        Return CType(results(0),CoppiaStringhe)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetCredenzialiCliente2Async(ByVal pw As String, ByVal idCliente As Integer)
        ' Forwards with Nothing as userState.
        Me.GetCredenzialiCliente2Async(pw, idCliente, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetCredenzialiCliente2Async(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
        ' Creates the GetCredenzialiCliente2 callback on first use.
        If (Me.GetCredenzialiCliente2OperationCompleted Is Nothing) Then
            Me.GetCredenzialiCliente2OperationCompleted = AddressOf Me.OnGetCredenzialiCliente2OperationCompleted
        End If
        ' The operation name string ends in 2 and must stay identical to the method name and
        ' action above.
        Me.InvokeAsync("GetCredenzialiCliente2", New Object() {pw, idCliente}, Me.GetCredenzialiCliente2OperationCompleted, userState)
    End Sub
    
    Private Sub OnGetCredenzialiCliente2OperationCompleted(ByVal arg As Object)
        ' Without subscribers the reply is discarded.
        If (Not (Me.GetCredenzialiCliente2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the raw results, error, cancel flag and caller state to the typed arguments.
            RaiseEvent GetCredenzialiCliente2Completed(Me, New GetCredenzialiCliente2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/GetCliente", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetCliente(ByVal pw As String, ByVal codice As Integer) As System.Data.DataTable
        ' codice is an Integer here; AddCliente and UpdateCliente send the same parameter name in
        ' the second position.
        Dim results() As Object = Me.Invoke("GetCliente", New Object() {pw, codice})
        ' Returns the table from index 0, or Nothing if none came back.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetClienteAsync(ByVal pw As String, ByVal codice As Integer)
        ' Forwards with Nothing as userState.
        Me.GetClienteAsync(pw, codice, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetClienteAsync(ByVal pw As String, ByVal codice As Integer, ByVal userState As Object)
        ' Creates the GetCliente callback once per proxy instance.
        If (Me.GetClienteOperationCompleted Is Nothing) Then
            Me.GetClienteOperationCompleted = AddressOf Me.OnGetClienteOperationCompleted
        End If
        ' Sends pw, codice in that order.
        Me.InvokeAsync("GetCliente", New Object() {pw, codice}, Me.GetClienteOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetClienteOperationCompleted(ByVal arg As Object)
        ' No GetClienteCompleted subscriber means the result and any error are dropped.
        If (Not (Me.GetClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards the completion data unchanged.
            RaiseEvent GetClienteCompleted(Me, New GetClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/CodiceClienteDisponibile", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CodiceClienteDisponibile(ByVal pw As String) As Integer
        ' The only parameter is pw, so the request body wraps a single element.
        Dim results() As Object = Me.Invoke("CodiceClienteDisponibile", New Object() {pw})
        ' CType to Integer gives 0 if index 0 is Nothing, so a 0 result cannot be told apart from
        ' a missing one.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub CodiceClienteDisponibileAsync(ByVal pw As String)
        ' Forwards with Nothing as userState.
        Me.CodiceClienteDisponibileAsync(pw, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub CodiceClienteDisponibileAsync(ByVal pw As String, ByVal userState As Object)
        ' Creates the CodiceClienteDisponibile callback on first use.
        If (Me.CodiceClienteDisponibileOperationCompleted Is Nothing) Then
            Me.CodiceClienteDisponibileOperationCompleted = AddressOf Me.OnCodiceClienteDisponibileOperationCompleted
        End If
        ' A one-element array, matching the single parameter of the synchronous call.
        Me.InvokeAsync("CodiceClienteDisponibile", New Object() {pw}, Me.CodiceClienteDisponibileOperationCompleted, userState)
    End Sub
    
    Private Sub OnCodiceClienteDisponibileOperationCompleted(ByVal arg As Object)
        ' The integer result is lost when no handler is attached.
        If (Not (Me.CodiceClienteDisponibileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands the raw results to the typed arguments.
            RaiseEvent CodiceClienteDisponibileCompleted(Me, New CodiceClienteDisponibileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/AddCliente", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddCliente(ByVal pw As String, ByVal codice As Integer, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String) As Integer
        ' Nine values go out in fixed order: pw, codice, nome, cognome, ragioneSociale,
        ' professione, tipoCliente, codiceFiscale, PartitaIva. Six are strings and three are
        ' integers, so swapping neighbours of the same type compiles silently.
        Dim results() As Object = Me.Invoke("AddCliente", New Object() {pw, codice, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva})
        ' The service's Integer result is returned, with 0 if index 0 is Nothing.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddClienteAsync(ByVal pw As String, ByVal codice As Integer, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String)
        ' Forwards all nine values with Nothing as userState.
        Me.AddClienteAsync(pw, codice, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddClienteAsync(ByVal pw As String, ByVal codice As Integer, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String, ByVal userState As Object)
        ' Creates the AddCliente callback once per proxy instance.
        If (Me.AddClienteOperationCompleted Is Nothing) Then
            Me.AddClienteOperationCompleted = AddressOf Me.OnAddClienteOperationCompleted
        End If
        ' Keeps exactly the nine-value order of the synchronous AddCliente.
        Me.InvokeAsync("AddCliente", New Object() {pw, codice, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva}, Me.AddClienteOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddClienteOperationCompleted(ByVal arg As Object)
        ' Without an AddClienteCompleted subscriber the result and any error are lost.
        If (Not (Me.AddClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards the completion data to AddClienteCompletedEventArgs.
            RaiseEvent AddClienteCompleted(Me, New AddClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/AddClienteSenzaCodice", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddClienteSenzaCodice(ByVal pw As String, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String) As Integer
        ' Same layout as AddCliente without codice, so eight values go out and every later
        ' argument moves up one slot; professione, for example, sits at index 4 instead of 5.
        Dim results() As Object = Me.Invoke("AddClienteSenzaCodice", New Object() {pw, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva})
        ' Returns the service's Integer, with 0 if index 0 is Nothing.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddClienteSenzaCodiceAsync(ByVal pw As String, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String)
        ' Forwards the eight values with Nothing as userState.
        Me.AddClienteSenzaCodiceAsync(pw, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddClienteSenzaCodiceAsync(ByVal pw As String, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String, ByVal userState As Object)
        ' Creates the AddClienteSenzaCodice callback on first use.
        If (Me.AddClienteSenzaCodiceOperationCompleted Is Nothing) Then
            Me.AddClienteSenzaCodiceOperationCompleted = AddressOf Me.OnAddClienteSenzaCodiceOperationCompleted
        End If
        ' Uses the eight-value order of the synchronous overload.
        Me.InvokeAsync("AddClienteSenzaCodice", New Object() {pw, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva}, Me.AddClienteSenzaCodiceOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddClienteSenzaCodiceOperationCompleted(ByVal arg As Object)
        ' The completion is dropped when no handler is attached.
        If (Not (Me.AddClienteSenzaCodiceCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the raw results along unchanged.
            RaiseEvent AddClienteSenzaCodiceCompleted(Me, New AddClienteSenzaCodiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.softservice.example/UpdateCliente", RequestNamespace:="http://www.softservice.example/", ResponseNamespace:="http://www.softservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateCliente(ByVal pw As String, ByVal codice As Integer, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String) As Integer
        ' Uses the same nine-value layout as AddCliente, with codice second, but under the
        ' UpdateCliente operation name and action, so only those two strings tell the two requests
        ' apart.
        Dim results() As Object = Me.Invoke("UpdateCliente", New Object() {pw, codice, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva})
        ' Returns the service's Integer result, or 0 when index 0 is Nothing.
        Return CType(results(0),Integer)
    End Function
    
End Class
