' Exposes a set of remote SOAP operations as ordinary .NET methods, with one family of members per
' operation: a blocking call, a short async overload, a full async overload taking a user state,
' and a private completion handler. The blocking call passes the operation name and an argument
' array to Invoke, then casts the first returned element to the declared return type. The async
' path caches a callback delegate in a field owned by that operation, starts InvokeAsync with it,
' and later has the handler turn the InvokeCompletedEventArgs into that operation's completed
' event. Each family shown uses its own delegate field and event, so pending calls of different
' operations do not share completion state.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class DormeToService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Overloads Sub IsClienteOperatoreAsync(ByVal pw As String, ByVal idOperatore As Integer, ByVal idCliente As Integer, ByVal userState As Object)
        ' The callback delegate is built on the first async call of this operation and then
        ' reused, so later calls skip the AddressOf and pass the stored field straight to
        ' InvokeAsync.
        If (Me.IsClienteOperatoreOperationCompleted Is Nothing) Then
            ' AddressOf binds the handler to this instance, so completion raises the event on the
            ' same proxy object that started the call.
            Me.IsClienteOperatoreOperationCompleted = AddressOf Me.OnIsClienteOperatoreOperationCompleted
        End If
        ' InvokeAsync returns at once. When the reply, fault or cancellation arrives, the base
        ' class calls the stored delegate through the synchronization context captured when the
        ' call started, so a UI caller gets the event on its own thread. The array order pw,
        ' idOperatore, idCliente must match the parameter order of the method named by the string.
        Me.InvokeAsync("IsClienteOperatore", New Object() {pw, idOperatore, idCliente}, Me.IsClienteOperatoreOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when an IsClienteOperatore async call finishes. The argument is typed Object only
    ''' because the callback is a SendOrPostCallback; it holds the InvokeCompletedEventArgs supplied
    ''' by the base class.
    ''' </summary>
    Private Sub OnIsClienteOperatoreOperationCompleted(ByVal arg As Object)
        ' IsClienteOperatoreCompletedEvent is the hidden field Visual Basic creates behind the
        ' IsClienteOperatoreCompleted event. It stays Nothing while no handler is attached, and in
        ' that case the reply is silently dropped, including any server fault carried in Error.
        If (Not (Me.IsClienteOperatoreCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array is passed on, not a single value, together with Error,
            ' Cancelled and the caller's userState, so a handler can match the reply to the call
            ' that started it.
            RaiseEvent IsClienteOperatoreCompleted(Me, New IsClienteOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsOrdineOperatore", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsOrdineOperatore(ByVal pw As String, ByVal idOperatore As Integer, ByVal idOrdine As Integer) As Boolean
        ' Invoke finds the proxy method by this name string, serializes the array items by
        ' position as the wrapped request parameters, and blocks until the reply arrives; a SOAP
        ' fault comes back as an exception thrown here. Renaming the method without changing the
        ' string, or reordering the array, breaks the call.
        Dim results() As Object = Me.Invoke("IsOrdineOperatore", New Object() {pw, idOperatore, idOrdine})
        ' Element 0 of the results holds the operation's return value. CType converts it to
        ' Boolean, and a Nothing element would become False rather than raise an error.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub IsOrdineOperatoreAsync(ByVal pw As String, ByVal idOperatore As Integer, ByVal idOrdine As Integer)
        ' Because Nothing is passed as userState, the completed event's UserState is Nothing.
        ' Callers running several IsOrdineOperatore calls at once should use the four-argument
        ' overload so they can tell the replies apart.
        Me.IsOrdineOperatoreAsync(pw, idOperatore, idOrdine, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IsOrdineOperatoreAsync(ByVal pw As String, ByVal idOperatore As Integer, ByVal idOrdine As Integer, ByVal userState As Object)
        If (Me.IsOrdineOperatoreOperationCompleted Is Nothing) Then
            Me.IsOrdineOperatoreOperationCompleted = AddressOf Me.OnIsOrdineOperatoreOperationCompleted
        End If
        ' The userState given here is also the key that the base class's CancelAsync uses to
        ' cancel this pending call. Pass a distinct object for each call you may want to cancel.
        Me.InvokeAsync("IsOrdineOperatore", New Object() {pw, idOperatore, idOrdine}, Me.IsOrdineOperatoreOperationCompleted, userState)
    End Sub
    
    Private Sub OnIsOrdineOperatoreOperationCompleted(ByVal arg As Object)
        ' Attach IsOrdineOperatoreCompleted before calling IsOrdineOperatoreAsync. Otherwise this
        ' check finds no subscriber and the Boolean reply is thrown away.
        If (Not (Me.IsOrdineOperatoreCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Results array is handed to IsOrdineOperatoreCompletedEventArgs unchanged; its
            ' element 0 is the same value the blocking IsOrdineOperatore would return.
            RaiseEvent IsOrdineOperatoreCompleted(Me, New IsOrdineOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetOperatoreCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetOperatoreCliente(ByVal pw As String, ByVal clienteID As Integer) As Integer
        ' This operation takes two parameters, so the array has two elements: pw at index 0 and
        ' clienteID at index 1.
        Dim results() As Object = Me.Invoke("GetOperatoreCliente", New Object() {pw, clienteID})
        ' For an Integer return, a Nothing element converts to 0, so this layer cannot tell a 0
        ' reply from an absent one.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetOperatoreClienteAsync(ByVal pw As String, ByVal clienteID As Integer)
        ' The two-argument form forwards to the three-argument one, so both share the same
        ' delegate field and completion handler.
        Me.GetOperatoreClienteAsync(pw, clienteID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetOperatoreClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.GetOperatoreClienteOperationCompleted Is Nothing) Then
            Me.GetOperatoreClienteOperationCompleted = AddressOf Me.OnGetOperatoreClienteOperationCompleted
        End If
        ' The array built here must list the same values, in the same order, as the blocking
        ' GetOperatoreCliente. The async path does not reuse that method's body; it builds its own
        ' array.
        Me.InvokeAsync("GetOperatoreCliente", New Object() {pw, clienteID}, Me.GetOperatoreClienteOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetOperatoreClienteOperationCompleted(ByVal arg As Object)
        ' The check reads the event's backing field at the moment of completion. A handler
        ' attached after the call started but before the reply arrived still receives the result.
        If (Not (Me.GetOperatoreClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetOperatoreClienteCompleted(Me, New GetOperatoreClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetLivelloOperatore", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetLivelloOperatore(ByVal pw As String, ByVal operatoreID As Integer) As Integer
        ' Here the second element is operatoreID, not a client id. The request carries whatever
        ' Integer sits at index 1, so passing the wrong id type still compiles and is sent.
        Dim results() As Object = Me.Invoke("GetLivelloOperatore", New Object() {pw, operatoreID})
        ' Same conversion as GetOperatoreCliente: the first result element becomes an Integer, and
        ' Nothing becomes 0.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetLivelloOperatoreAsync(ByVal pw As String, ByVal operatoreID As Integer)
        ' Nothing is passed as userState, so the GetLivelloOperatoreCompleted event reports
        ' Nothing in UserState.
        Me.GetLivelloOperatoreAsync(pw, operatoreID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetLivelloOperatoreAsync(ByVal pw As String, ByVal operatoreID As Integer, ByVal userState As Object)
        If (Me.GetLivelloOperatoreOperationCompleted Is Nothing) Then
            Me.GetLivelloOperatoreOperationCompleted = AddressOf Me.OnGetLivelloOperatoreOperationCompleted
        End If
        ' operatoreID travels at index 1 of the array, matching its position in the blocking
        ' GetLivelloOperatore.
        Me.InvokeAsync("GetLivelloOperatore", New Object() {pw, operatoreID}, Me.GetLivelloOperatoreOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetLivelloOperatoreOperationCompleted(ByVal arg As Object)
        ' With no GetLivelloOperatoreCompleted subscriber, the level value and any error are
        ' discarded without notice.
        If (Not (Me.GetLivelloOperatoreCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetLivelloOperatoreCompleted(Me, New GetLivelloOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteLicenzaTempo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteLicenzaTempo(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer) As Integer
        ' All three trailing parameters are Integers, so swapping userID and swID in this array
        ' would compile and silently send the two values in each other's places. For example,
        ' userID 7 and swID 3 must stay in positions 1 and 2.
        Dim results() As Object = Me.Invoke("DeleteLicenzaTempo", New Object() {pw, userID, swID})
        ' The Integer reply is read from element 0, with the same Nothing-to-0 conversion as the
        ' other Integer operations.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub DeleteLicenzaTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer)
        ' The three-argument form forwards with Nothing as userState, so CancelAsync cannot single
        ' out this call by a state object.
        Me.DeleteLicenzaTempoAsync(pw, userID, swID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DeleteLicenzaTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer, ByVal userState As Object)
        If (Me.DeleteLicenzaTempoOperationCompleted Is Nothing) Then
            Me.DeleteLicenzaTempoOperationCompleted = AddressOf Me.OnDeleteLicenzaTempoOperationCompleted
        End If
        ' The array for the async request keeps the blocking method's order: pw, userID, swID.
        Me.InvokeAsync("DeleteLicenzaTempo", New Object() {pw, userID, swID}, Me.DeleteLicenzaTempoOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteLicenzaTempoOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteLicenzaTempoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' DeleteLicenzaTempoCompletedEventArgs receives the raw Results array, so element 0
            ' carries the Integer reply.
            RaiseEvent DeleteLicenzaTempoCompleted(Me, New DeleteLicenzaTempoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetElencoSoftwareCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetElencoSoftwareCliente(ByVal pw As String, ByVal clienteID As Integer) As System.Data.DataTable
        ' The reply is a serialized table, so this call can take longer and carry more data than
        ' the scalar operations, while still blocking the calling thread until it completes.
        Dim results() As Object = Me.Invoke("GetElencoSoftwareCliente", New Object() {pw, clienteID})
        ' CType to a reference type does not build a new table. It throws InvalidCastException if
        ' element 0 is not a DataTable and yields Nothing if the element is Nothing, so callers
        ' must check the result before reading rows.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetElencoSoftwareClienteAsync(ByVal pw As String, ByVal clienteID As Integer)
        ' Nothing is passed as userState, so the GetElencoSoftwareCliente reply cannot be told
        ' apart from other overlapping calls of the same operation.
        Me.GetElencoSoftwareClienteAsync(pw, clienteID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetElencoSoftwareClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.GetElencoSoftwareClienteOperationCompleted Is Nothing) Then
            Me.GetElencoSoftwareClienteOperationCompleted = AddressOf Me.OnGetElencoSoftwareClienteOperationCompleted
        End If
        ' The completed event later carries the DataTable inside Results, not as a typed property
        ' built here.
        Me.InvokeAsync("GetElencoSoftwareCliente", New Object() {pw, clienteID}, Me.GetElencoSoftwareClienteOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetElencoSoftwareClienteOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetElencoSoftwareClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetElencoSoftwareClienteCompleted(Me, New GetElencoSoftwareClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddNews", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddNews(ByVal pw As String, ByVal titolo As String, ByVal data As Date, ByVal lingua As Integer, ByVal testoBreve As String, ByVal testo As String) As Integer
        ' The six values are sent in the order pw, titolo, data, lingua, testoBreve, testo. The
        ' Date is serialized as an XML date-time, and the two String texts are sent as given.
        Dim results() As Object = Me.Invoke("AddNews", New Object() {pw, titolo, data, lingua, testoBreve, testo})
        ' The Integer from element 0 is returned as is; no check is made on its value here.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddNewsAsync(ByVal pw As String, ByVal titolo As String, ByVal data As Date, ByVal lingua As Integer, ByVal testoBreve As String, ByVal testo As String)
        ' The six-argument form forwards to the seven-argument one with Nothing appended as
        ' userState.
        Me.AddNewsAsync(pw, titolo, data, lingua, testoBreve, testo, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddNewsAsync(ByVal pw As String, ByVal titolo As String, ByVal data As Date, ByVal lingua As Integer, ByVal testoBreve As String, ByVal testo As String, ByVal userState As Object)
        If (Me.AddNewsOperationCompleted Is Nothing) Then
            Me.AddNewsOperationCompleted = AddressOf Me.OnAddNewsOperationCompleted
        End If
        ' This array must keep the same six positions as the blocking AddNews, since the request
        ' is built from it by position.
        Me.InvokeAsync("AddNews", New Object() {pw, titolo, data, lingua, testoBreve, testo}, Me.AddNewsOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddNewsOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddNewsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' AddNewsCompletedEventArgs receives the Results array, so the Integer reply stays at
            ' index 0.
            RaiseEvent AddNewsCompleted(Me, New AddNewsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateNews", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateNews(ByVal pw As String, ByVal ID As Integer, ByVal titolo As String, ByVal Data As Date, ByVal lingua As Integer, ByVal testoBreve As String, ByVal testo As String)
        ' UpdateNews is a Sub, so the array returned by Invoke is ignored. The call still blocks
        ' until the reply arrives and still throws if the server returns a fault.
        Me.Invoke("UpdateNews", New Object() {pw, ID, titolo, Data, lingua, testoBreve, testo})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateNewsAsync(ByVal pw As String, ByVal ID As Integer, ByVal titolo As String, ByVal Data As Date, ByVal lingua As Integer, ByVal testoBreve As String, ByVal testo As String)
        ' This form inserts ID at index 1, ahead of the news fields, and forwards with Nothing as
        ' userState.
        Me.UpdateNewsAsync(pw, ID, titolo, Data, lingua, testoBreve, testo, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateNewsAsync(ByVal pw As String, ByVal ID As Integer, ByVal titolo As String, ByVal Data As Date, ByVal lingua As Integer, ByVal testoBreve As String, ByVal testo As String, ByVal userState As Object)
        If (Me.UpdateNewsOperationCompleted Is Nothing) Then
            Me.UpdateNewsOperationCompleted = AddressOf Me.OnUpdateNewsOperationCompleted
        End If
        ' Seven values go out, ID second; this differs from AddNews, where titolo is second.
        Me.InvokeAsync("UpdateNews", New Object() {pw, ID, titolo, Data, lingua, testoBreve, testo}, Me.UpdateNewsOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateNewsOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateNewsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The plain AsyncCompletedEventArgs carries no Results because the operation returns
            ' nothing, so handlers can inspect only Error, Cancelled and UserState.
            RaiseEvent UpdateNewsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteNews", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteNews(ByVal pw As String, ByVal ID As Integer) As Integer
        ' Only pw and the news ID are sent, as a two-element array.
        Dim results() As Object = Me.Invoke("DeleteNews", New Object() {pw, ID})
        ' The Integer reply is element 0, and a Nothing element becomes 0.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub DeleteNewsAsync(ByVal pw As String, ByVal ID As Integer)
        Me.DeleteNewsAsync(pw, ID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DeleteNewsAsync(ByVal pw As String, ByVal ID As Integer, ByVal userState As Object)
        If (Me.DeleteNewsOperationCompleted Is Nothing) Then
            Me.DeleteNewsOperationCompleted = AddressOf Me.OnDeleteNewsOperationCompleted
        End If
        ' The ID sits at index 1 here as well, matching the blocking DeleteNews.
        Me.InvokeAsync("DeleteNews", New Object() {pw, ID}, Me.DeleteNewsOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteNewsOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteNewsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' DeleteNewsCompletedEventArgs receives the full Results array from the base class.
            RaiseEvent DeleteNewsCompleted(Me, New DeleteNewsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddComunicato", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddComunicato(ByVal pw As String, ByVal data As Date, ByVal visualizza As Boolean, ByVal testo As String, ByVal lingua As Integer) As Integer
        ' The order here is pw, data, visualizza, testo, lingua. Unlike AddNews, lingua comes last
        ' and a Boolean sits at index 2, so arrays cannot be copied between the two operations.
        Dim results() As Object = Me.Invoke("AddComunicato", New Object() {pw, data, visualizza, testo, lingua})
        ' The Integer reply from element 0 is returned; a Nothing element would give 0.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddComunicatoAsync(ByVal pw As String, ByVal data As Date, ByVal visualizza As Boolean, ByVal testo As String, ByVal lingua As Integer)
        ' The five-argument form forwards with Nothing as userState.
        Me.AddComunicatoAsync(pw, data, visualizza, testo, lingua, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddComunicatoAsync(ByVal pw As String, ByVal data As Date, ByVal visualizza As Boolean, ByVal testo As String, ByVal lingua As Integer, ByVal userState As Object)
        If (Me.AddComunicatoOperationCompleted Is Nothing) Then
            Me.AddComunicatoOperationCompleted = AddressOf Me.OnAddComunicatoOperationCompleted
        End If
        ' The Boolean visualizza is boxed into the Object array at index 2 and serialized as an
        ' XML boolean.
        Me.InvokeAsync("AddComunicato", New Object() {pw, data, visualizza, testo, lingua}, Me.AddComunicatoOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddComunicatoOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddComunicatoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' AddComunicatoCompletedEventArgs receives the Results array, so element 0 carries the
            ' Integer reply.
            RaiseEvent AddComunicatoCompleted(Me, New AddComunicatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateComunicato", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateComunicato(ByVal pw As String, ByVal ID As Integer, ByVal data As Date, ByVal visualizza As Boolean, ByVal testo As String, ByVal lingua As Integer)
        ' ID is inserted at index 1, which shifts data, visualizza, testo and lingua one position
        ' to the right compared with AddComunicato. The reply array is ignored because this
        ' operation returns nothing.
        Me.Invoke("UpdateComunicato", New Object() {pw, ID, data, visualizza, testo, lingua})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateComunicatoAsync(ByVal pw As String, ByVal ID As Integer, ByVal data As Date, ByVal visualizza As Boolean, ByVal testo As String, ByVal lingua As Integer)
        ' This overload forwards with Nothing as userState, reaching the shared delegate field and
        ' the UpdateComunicatoCompleted event.
        Me.UpdateComunicatoAsync(pw, ID, data, visualizza, testo, lingua, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateComunicatoAsync(ByVal pw As String, ByVal ID As Integer, ByVal data As Date, ByVal visualizza As Boolean, ByVal testo As String, ByVal lingua As Integer, ByVal userState As Object)
        If (Me.UpdateComunicatoOperationCompleted Is Nothing) Then
            Me.UpdateComunicatoOperationCompleted = AddressOf Me.OnUpdateComunicatoOperationCompleted
        End If
        Me.InvokeAsync("UpdateComunicato", New Object() {pw, ID, data, visualizza, testo, lingua}, Me.UpdateComunicatoOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateComunicatoOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateComunicatoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' As with UpdateNews, the event carries only Error, Cancelled and UserState, because
            ' there is no return value to report.
            RaiseEvent UpdateComunicatoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteComunicato", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteComunicato(ByVal pw As String, ByVal ID As Integer) As Integer
        ' Two values are sent: pw at index 0 and ID at index 1.
        Dim results() As Object = Me.Invoke("DeleteComunicato", New Object() {pw, ID})
        ' Element 0 is converted to Integer, and a Nothing element becomes 0.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub DeleteComunicatoAsync(ByVal pw As String, ByVal ID As Integer)
        Me.DeleteComunicatoAsync(pw, ID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DeleteComunicatoAsync(ByVal pw As String, ByVal ID As Integer, ByVal userState As Object)
        If (Me.DeleteComunicatoOperationCompleted Is Nothing) Then
            Me.DeleteComunicatoOperationCompleted = AddressOf Me.OnDeleteComunicatoOperationCompleted
        End If
        ' The ID keeps index 1, matching the blocking DeleteComunicato.
        Me.InvokeAsync("DeleteComunicato", New Object() {pw, ID}, Me.DeleteComunicatoOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteComunicatoOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteComunicatoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteComunicatoCompleted(Me, New DeleteComunicatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/Scheduled_Hourly", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub Scheduled_Hourly()
        ' New Object(-1) {} declares an upper bound of -1, which gives an array of zero elements,
        ' so the request carries no parameters, not even pw.
        Me.Invoke("Scheduled_Hourly", New Object(-1) {})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Scheduled_HourlyAsync()
        ' The parameterless form forwards with Nothing as userState.
        Me.Scheduled_HourlyAsync(Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Scheduled_HourlyAsync(ByVal userState As Object)
        If (Me.Scheduled_HourlyOperationCompleted Is Nothing) Then
            Me.Scheduled_HourlyOperationCompleted = AddressOf Me.OnScheduled_HourlyOperationCompleted
        End If
        ' The same empty argument array is used asynchronously; only the completion delegate and
        ' userState travel with the call.
        Me.InvokeAsync("Scheduled_Hourly", New Object(-1) {}, Me.Scheduled_HourlyOperationCompleted, userState)
    End Sub
    
    Private Sub OnScheduled_HourlyOperationCompleted(ByVal arg As Object)
        If (Not (Me.Scheduled_HourlyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' There is no return value, so the event reports only Error, Cancelled and UserState.
            RaiseEvent Scheduled_HourlyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/Scheduled_Daily", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub Scheduled_Daily()
        ' The call sends no parameters and blocks until the daily operation replies. A fault is
        ' thrown here; otherwise nothing is returned.
        Me.Invoke("Scheduled_Daily", New Object(-1) {})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Scheduled_DailyAsync()
        ' The parameterless form forwards with Nothing as userState.
        Me.Scheduled_DailyAsync(Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Scheduled_DailyAsync(ByVal userState As Object)
        If (Me.Scheduled_DailyOperationCompleted Is Nothing) Then
            Me.Scheduled_DailyOperationCompleted = AddressOf Me.OnScheduled_DailyOperationCompleted
        End If
        ' The call is sent with the empty argument array and the cached Scheduled_Daily delegate.
        Me.InvokeAsync("Scheduled_Daily", New Object(-1) {}, Me.Scheduled_DailyOperationCompleted, userState)
    End Sub
    
    Private Sub OnScheduled_DailyOperationCompleted(ByVal arg As Object)
        If (Not (Me.Scheduled_DailyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers of Scheduled_DailyCompleted receive no result value, only the completion
            ' status.
            RaiseEvent Scheduled_DailyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/Scheduled_Weekly", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub Scheduled_Weekly()
        ' This call sends an empty parameter array and ignores the reply array, since the
        ' operation returns nothing.
        Me.Invoke("Scheduled_Weekly", New Object(-1) {})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Scheduled_WeeklyAsync()
        ' The parameterless form forwards with Nothing as userState.
        Me.Scheduled_WeeklyAsync(Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Scheduled_WeeklyAsync(ByVal userState As Object)
        If (Me.Scheduled_WeeklyOperationCompleted Is Nothing) Then
            Me.Scheduled_WeeklyOperationCompleted = AddressOf Me.OnScheduled_WeeklyOperationCompleted
        End If
        ' The call is started with zero parameters and the cached Scheduled_Weekly delegate.
        Me.InvokeAsync("Scheduled_Weekly", New Object(-1) {}, Me.Scheduled_WeeklyOperationCompleted, userState)
    End Sub
    
    Private Sub OnScheduled_WeeklyOperationCompleted(ByVal arg As Object)
        If (Not (Me.Scheduled_WeeklyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers see only Error, Cancelled and UserState for the weekly run.
            RaiseEvent Scheduled_WeeklyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/Scheduled_Monthly", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub Scheduled_Monthly()
        ' This call sends an empty parameter array and blocks until the monthly operation
        ' completes or faults.
        Me.Invoke("Scheduled_Monthly", New Object(-1) {})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Scheduled_MonthlyAsync()
        ' The parameterless form forwards with Nothing as userState.
        Me.Scheduled_MonthlyAsync(Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Scheduled_MonthlyAsync(ByVal userState As Object)
        If (Me.Scheduled_MonthlyOperationCompleted Is Nothing) Then
            Me.Scheduled_MonthlyOperationCompleted = AddressOf Me.OnScheduled_MonthlyOperationCompleted
        End If
        ' The call is started with zero parameters and the cached Scheduled_Monthly delegate.
        Me.InvokeAsync("Scheduled_Monthly", New Object(-1) {}, Me.Scheduled_MonthlyOperationCompleted, userState)
    End Sub
    
    Private Sub OnScheduled_MonthlyOperationCompleted(ByVal arg As Object)
        If (Not (Me.Scheduled_MonthlyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers see only the completion status of the monthly run, with no result value.
            RaiseEvent Scheduled_MonthlyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddProvince", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub AddProvince()
        ' No parameters are sent, and the reply array is discarded because the operation returns
        ' nothing.
        Me.Invoke("AddProvince", New Object(-1) {})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddProvinceAsync()
        ' The parameterless form forwards with Nothing as userState.
        Me.AddProvinceAsync(Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddProvinceAsync(ByVal userState As Object)
        If (Me.AddProvinceOperationCompleted Is Nothing) Then
            Me.AddProvinceOperationCompleted = AddressOf Me.OnAddProvinceOperationCompleted
        End If
        ' The call is started with an empty argument array and the cached AddProvince delegate.
        Me.InvokeAsync("AddProvince", New Object(-1) {}, Me.AddProvinceOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddProvinceOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddProvinceCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers of AddProvinceCompleted receive only Error, Cancelled and UserState.
            RaiseEvent AddProvinceCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddComuni", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub AddComuni()
        ' This call sends zero parameters, blocks until the reply arrives, and discards the reply
        ' array.
        Me.Invoke("AddComuni", New Object(-1) {})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddComuniAsync()
        ' The parameterless form forwards to the userState overload with Nothing, so the reply
        ' cannot be matched to a particular caller.
        Me.AddComuniAsync(Nothing)
    End Sub
    
End Class
