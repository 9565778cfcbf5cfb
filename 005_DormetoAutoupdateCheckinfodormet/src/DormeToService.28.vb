' Client-side SOAP proxy calls for a remote web service. Each remote operation has a blocking
' method, two asynchronous overloads and a private completion handler. Blocking methods pack their
' arguments into an object array, pass it to the inherited Invoke with the operation name, and
' cast element 0 of the reply array to the declared return type. Asynchronous overloads create one
' callback delegate per operation on first use, keep it in an instance field for all later calls,
' and hand it to InvokeAsync. When the reply arrives, the handler wraps the
' InvokeCompletedEventArgs into an operation-specific event-args object and raises the matching
' Completed event. Every operation sends pw as its first argument.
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
    
    ''' <summary>
    ''' Forwards to the full overload with Nothing as userState. Handlers then see Nothing in
    ''' UserState and cannot tell two overlapping UpdateCliente calls apart by their state object.
    ''' </summary>
    Public Overloads Sub UpdateClienteAsync(ByVal pw As String, ByVal codice As Integer, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String)
        Me.UpdateClienteAsync(pw, codice, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState is not sent to the server. It travels untouched to the UserState of the
    ''' UpdateClienteCompleted event, so it is the caller's way to match a reply to the request that
    ''' caused it.
    ''' </summary>
    Public Overloads Sub UpdateClienteAsync(ByVal pw As String, ByVal codice As Integer, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String, ByVal userState As Object)
        ' The delegate is built only on the first asynchronous UpdateCliente call on this
        ' instance. Every later call reuses the same field value instead of allocating a new
        ' delegate.
        If (Me.UpdateClienteOperationCompleted Is Nothing) Then
            Me.UpdateClienteOperationCompleted = AddressOf Me.OnUpdateClienteOperationCompleted
        End If
        ' The array must keep the remote parameter order, because each element is serialized at
        ' the same position as the operation's parameter list. InvokeAsync returns at once, and
        ' the reply comes back later through the stored callback.
        Me.InvokeAsync("UpdateCliente", New Object() {pw, codice, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva}, Me.UpdateClienteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Called by the base class once the asynchronous UpdateCliente request ends, whether it
    ''' succeeded, failed or was cancelled. arg is always an InvokeCompletedEventArgs, which the
    ''' cast on the next lines relies on.
    ''' </summary>
    Private Sub OnUpdateClienteOperationCompleted(ByVal arg As Object)
        ' UpdateClienteCompletedEvent is the hidden backing field Visual Basic creates for the
        ' UpdateClienteCompleted event. It is Nothing while no handler is attached. In that case
        ' the reply is dropped and no event-args object is built.
        If (Not (Me.UpdateClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A failed call does not throw here. The exception travels in Error, so subscribers
            ' should check Error and Cancelled before reading any result.
            RaiseEvent UpdateClienteCompleted(Me, New UpdateClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Gives the SOAP action, the request and response namespaces, literal use and wrapped
    ''' parameters, which put all arguments inside one element named after the operation. The
    ''' asynchronous overloads reuse this metadata by name, so changing it affects both paths.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/GetListaClienti", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListaClienti(ByVal pw As String, ByVal quantità As Integer) As System.Data.DataTable
        ' Invoke blocks the calling thread until the reply arrives, and raises an exception on a
        ' SOAP fault or transport error. quantità is forwarded as is, with no range check on this
        ' side.
        Dim results() As Object = Me.Invoke("GetListaClienti", New Object() {pw, quantità})
        ' Element 0 of the reply array holds the return value. The explicit cast turns it into the
        ' DataTable handed to the caller.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    ''' <summary>
    ''' Same request as GetListaClienti, but non-blocking, with Nothing as the state object.
    ''' </summary>
    Public Overloads Sub GetListaClientiAsync(ByVal pw As String, ByVal quantità As Integer)
        Me.GetListaClientiAsync(pw, quantità, Nothing)
    End Sub
    
    ''' <summary>
    ''' The result is delivered only through the GetListaClientiCompleted event, never as a return
    ''' value.
    ''' </summary>
    Public Overloads Sub GetListaClientiAsync(ByVal pw As String, ByVal quantità As Integer, ByVal userState As Object)
        ' Lazy one-time creation of the callback, shared by every later asynchronous
        ' GetListaClienti call on this instance.
        If (Me.GetListaClientiOperationCompleted Is Nothing) Then
            Me.GetListaClientiOperationCompleted = AddressOf Me.OnGetListaClientiOperationCompleted
        End If
        ' {pw, quantità} must match the order used by the blocking GetListaClienti. The operation
        ' name string selects that method's SOAP metadata.
        Me.InvokeAsync("GetListaClienti", New Object() {pw, quantità}, Me.GetListaClientiOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetListaClientiOperationCompleted(ByVal arg As Object)
        ' Skips all work when nobody has subscribed to GetListaClientiCompleted.
        If (Not (Me.GetListaClientiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The reply array, any error, the cancel flag and the caller's state are passed
            ' through unchanged to GetListaClientiCompletedEventArgs.
            RaiseEvent GetListaClientiCompleted(Me, New GetListaClientiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same binding settings as the other operations. Only the action name differs.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/GetListaClientiOperatore", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListaClientiOperatore(ByVal pw As String, ByVal quantità As Integer, ByVal idOperatore As Integer) As System.Data.DataTable
        ' idOperatore is the third element, after pw and quantità. For example, (pw, 50, 7) is
        ' sent as {pw, 50, 7}.
        Dim results() As Object = Me.Invoke("GetListaClientiOperatore", New Object() {pw, quantità, idOperatore})
        ' The result is read from element 0 and cast to DataTable, as in GetListaClienti.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetListaClientiOperatoreAsync(ByVal pw As String, ByVal quantità As Integer, ByVal idOperatore As Integer)
        Me.GetListaClientiOperatoreAsync(pw, quantità, idOperatore, Nothing)
    End Sub
    
    ''' <summary>
    ''' Reuses one lazily created callback per instance. The userState given here comes back in
    ''' GetListaClientiOperatoreCompleted.
    ''' </summary>
    Public Overloads Sub GetListaClientiOperatoreAsync(ByVal pw As String, ByVal quantità As Integer, ByVal idOperatore As Integer, ByVal userState As Object)
        If (Me.GetListaClientiOperatoreOperationCompleted Is Nothing) Then
            Me.GetListaClientiOperatoreOperationCompleted = AddressOf Me.OnGetListaClientiOperatoreOperationCompleted
        End If
        Me.InvokeAsync("GetListaClientiOperatore", New Object() {pw, quantità, idOperatore}, Me.GetListaClientiOperatoreOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetListaClientiOperatoreOperationCompleted(ByVal arg As Object)
        ' Nothing is raised, and the reply is discarded, if no handler is attached to
        ' GetListaClientiOperatoreCompleted.
        If (Not (Me.GetListaClientiOperatoreCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetListaClientiOperatoreCompleted(Me, New GetListaClientiOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action name DeleteCliente must match both the server operation and the string passed to
    ''' Invoke below.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/DeleteCliente", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteCliente(ByVal pw As String, ByVal liv As Integer, ByVal clienteID As Integer) As Boolean
        ' The three arguments go out in the order pw, liv, clienteID. For example,
        ' DeleteCliente(pw, 2, 15) sends {pw, 2, 15}.
        Dim results() As Object = Me.Invoke("DeleteCliente", New Object() {pw, liv, clienteID})
        ' The Boolean reply is taken from element 0. Faults surface as exceptions from Invoke, not
        ' as a False return.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub DeleteClienteAsync(ByVal pw As String, ByVal liv As Integer, ByVal clienteID As Integer)
        Me.DeleteClienteAsync(pw, liv, clienteID, Nothing)
    End Sub
    
    ''' <summary>
    ''' The Boolean outcome arrives later in DeleteClienteCompletedEventArgs, together with the
    ''' userState supplied here.
    ''' </summary>
    Public Overloads Sub DeleteClienteAsync(ByVal pw As String, ByVal liv As Integer, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.DeleteClienteOperationCompleted Is Nothing) Then
            Me.DeleteClienteOperationCompleted = AddressOf Me.OnDeleteClienteOperationCompleted
        End If
        Me.InvokeAsync("DeleteCliente", New Object() {pw, liv, clienteID}, Me.DeleteClienteOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteClienteOperationCompleted(ByVal arg As Object)
        ' As with the other handlers, a missing subscriber means the outcome of the asynchronous
        ' delete is never observed.
        If (Not (Me.DeleteClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteClienteCompleted(Me, New DeleteClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Two-argument operation: pw and clienteID, wrapped in one request element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/IsClienteEliminabile", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsClienteEliminabile(ByVal pw As String, ByVal clienteID As Integer) As Boolean
        Dim results() As Object = Me.Invoke("IsClienteEliminabile", New Object() {pw, clienteID})
        ' Returns the server's Boolean reply from element 0 of the results array.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub IsClienteEliminabileAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.IsClienteEliminabileAsync(pw, clienteID, Nothing)
    End Sub
    
    ''' <summary>
    ''' The delegate field is filled once and shared by all later asynchronous IsClienteEliminabile
    ''' calls on this instance.
    ''' </summary>
    Public Overloads Sub IsClienteEliminabileAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.IsClienteEliminabileOperationCompleted Is Nothing) Then
            Me.IsClienteEliminabileOperationCompleted = AddressOf Me.OnIsClienteEliminabileOperationCompleted
        End If
        Me.InvokeAsync("IsClienteEliminabile", New Object() {pw, clienteID}, Me.IsClienteEliminabileOperationCompleted, userState)
    End Sub
    
    Private Sub OnIsClienteEliminabileOperationCompleted(ByVal arg As Object)
        ' The event-args object is built only when a handler is attached to
        ' IsClienteEliminabileCompleted.
        If (Not (Me.IsClienteEliminabileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent IsClienteEliminabileCompleted(Me, New IsClienteEliminabileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/IsClienteItaliano", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsClienteItaliano(ByVal pw As String, ByVal clienteID As Integer) As Boolean
        ' Same call shape as IsClienteEliminabile: {pw, clienteID} goes out and a Boolean comes
        ' back in element 0.
        Dim results() As Object = Me.Invoke("IsClienteItaliano", New Object() {pw, clienteID})
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub IsClienteItalianoAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.IsClienteItalianoAsync(pw, clienteID, Nothing)
    End Sub
    
    ''' <summary>
    ''' The completion reaches callers only through IsClienteItalianoCompleted, carrying this
    ''' userState.
    ''' </summary>
    Public Overloads Sub IsClienteItalianoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.IsClienteItalianoOperationCompleted Is Nothing) Then
            Me.IsClienteItalianoOperationCompleted = AddressOf Me.OnIsClienteItalianoOperationCompleted
        End If
        Me.InvokeAsync("IsClienteItaliano", New Object() {pw, clienteID}, Me.IsClienteItalianoOperationCompleted, userState)
    End Sub
    
    Private Sub OnIsClienteItalianoOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the Boolean reply is dropped.
        If (Not (Me.IsClienteItalianoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent IsClienteItalianoCompleted(Me, New IsClienteItalianoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' A Sub, because the remote operation has no return value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/InviaEmailCliente", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub InviaEmailCliente(ByVal pw As String, ByVal clienteID As Integer, ByVal obj As String, ByVal body As String, ByVal firma As Boolean)
        ' The reply array is ignored because there is no result. Invoke still blocks and still
        ' throws on a fault, which is the only sign that sending failed.
        Me.Invoke("InviaEmailCliente", New Object() {pw, clienteID, obj, body, firma})
    End Sub
    
    Public Overloads Sub InviaEmailClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal obj As String, ByVal body As String, ByVal firma As Boolean)
        Me.InviaEmailClienteAsync(pw, clienteID, obj, body, firma, Nothing)
    End Sub
    
    ''' <summary>
    ''' firma travels as the fifth element, after the obj and body strings. The callback field is
    ''' created on first use, as for the other operations.
    ''' </summary>
    Public Overloads Sub InviaEmailClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal obj As String, ByVal body As String, ByVal firma As Boolean, ByVal userState As Object)
        If (Me.InviaEmailClienteOperationCompleted Is Nothing) Then
            Me.InviaEmailClienteOperationCompleted = AddressOf Me.OnInviaEmailClienteOperationCompleted
        End If
        Me.InvokeAsync("InviaEmailCliente", New Object() {pw, clienteID, obj, body, firma}, Me.InviaEmailClienteOperationCompleted, userState)
    End Sub
    
    Private Sub OnInviaEmailClienteOperationCompleted(ByVal arg As Object)
        ' Raised only if someone listens. Otherwise a failed asynchronous send goes unnoticed.
        If (Not (Me.InviaEmailClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Uses the plain AsyncCompletedEventArgs, unlike the other handlers, because there is
            ' no result to expose. invokeArgs.Results is not passed on.
            RaiseEvent InviaEmailClienteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes only pw. The return attribute serializes the array's items with IsNullable false, so
    ''' items are not marked as nil elements.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/GetClientiCompleanno", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetClientiCompleanno(ByVal pw As String) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> DatiCompleanno()
        Dim results() As Object = Me.Invoke("GetClientiCompleanno", New Object() {pw})
        ' Element 0 is cast to an array of DatiCompleanno. The element type comes from the reply's
        ' serialized content.
        Return CType(results(0),DatiCompleanno())
    End Function
    
    Public Overloads Sub GetClientiCompleannoAsync(ByVal pw As String)
        Me.GetClientiCompleannoAsync(pw, Nothing)
    End Sub
    
    ''' <summary>
    ''' The single-argument request {pw} is sent without blocking. The array arrives through
    ''' GetClientiCompleannoCompleted.
    ''' </summary>
    Public Overloads Sub GetClientiCompleannoAsync(ByVal pw As String, ByVal userState As Object)
        If (Me.GetClientiCompleannoOperationCompleted Is Nothing) Then
            Me.GetClientiCompleannoOperationCompleted = AddressOf Me.OnGetClientiCompleannoOperationCompleted
        End If
        Me.InvokeAsync("GetClientiCompleanno", New Object() {pw}, Me.GetClientiCompleannoOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetClientiCompleannoOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the returned array is discarded.
        If (Not (Me.GetClientiCompleannoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetClientiCompleannoCompleted(Me, New GetClientiCompleannoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Eight arguments. The integer ones (idCliente, tipologia, nazione, comune) and the string
    ''' ones (cap, indirizzo, frazione) are interleaved in a fixed order that must match the server.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/AddIndirizzo", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddIndirizzo(ByVal pw As String, ByVal idCliente As Integer, ByVal tipologia As Integer, ByVal nazione As Integer, ByVal comune As Integer, ByVal cap As String, ByVal indirizzo As String, ByVal frazione As String) As Integer
        ' For example, AddIndirizzo(pw, 15, 1, 3, 120, cap, indirizzo, frazione) sends {pw, 15, 1,
        ' 3, 120, cap, indirizzo, frazione} in exactly that order.
        Dim results() As Object = Me.Invoke("AddIndirizzo", New Object() {pw, idCliente, tipologia, nazione, comune, cap, indirizzo, frazione})
        ' The Integer reply in element 0 is returned unchanged. Its meaning is decided by the
        ' server.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub AddIndirizzoAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal tipologia As Integer, ByVal nazione As Integer, ByVal comune As Integer, ByVal cap As String, ByVal indirizzo As String, ByVal frazione As String)
        Me.AddIndirizzoAsync(pw, idCliente, tipologia, nazione, comune, cap, indirizzo, frazione, Nothing)
    End Sub
    
    ''' <summary>
    ''' The same eight values, plus userState, go through InvokeAsync in the same order as the
    ''' blocking AddIndirizzo.
    ''' </summary>
    Public Overloads Sub AddIndirizzoAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal tipologia As Integer, ByVal nazione As Integer, ByVal comune As Integer, ByVal cap As String, ByVal indirizzo As String, ByVal frazione As String, ByVal userState As Object)
        If (Me.AddIndirizzoOperationCompleted Is Nothing) Then
            Me.AddIndirizzoOperationCompleted = AddressOf Me.OnAddIndirizzoOperationCompleted
        End If
        Me.InvokeAsync("AddIndirizzo", New Object() {pw, idCliente, tipologia, nazione, comune, cap, indirizzo, frazione}, Me.AddIndirizzoOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddIndirizzoOperationCompleted(ByVal arg As Object)
        ' The Integer result only reaches callers through AddIndirizzoCompleted. No handler means
        ' no result.
        If (Not (Me.AddIndirizzoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddIndirizzoCompleted(Me, New AddIndirizzoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Literal, wrapped request with pw and codiceCliente. The reply is deserialized into a
    ''' DataTable.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/GetIndirizzi", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetIndirizzi(ByVal pw As String, ByVal codiceCliente As Integer) As System.Data.DataTable
        Dim results() As Object = Me.Invoke("GetIndirizzi", New Object() {pw, codiceCliente})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetIndirizziAsync(ByVal pw As String, ByVal codiceCliente As Integer)
        Me.GetIndirizziAsync(pw, codiceCliente, Nothing)
    End Sub
    
    ''' <summary>
    ''' Shares the per-instance callback pattern. The DataTable arrives in
    ''' GetIndirizziCompletedEventArgs.
    ''' </summary>
    Public Overloads Sub GetIndirizziAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
        If (Me.GetIndirizziOperationCompleted Is Nothing) Then
            Me.GetIndirizziOperationCompleted = AddressOf Me.OnGetIndirizziOperationCompleted
        End If
        Me.InvokeAsync("GetIndirizzi", New Object() {pw, codiceCliente}, Me.GetIndirizziOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetIndirizziOperationCompleted(ByVal arg As Object)
        ' The args object is built only when GetIndirizziCompleted has subscribers.
        If (Not (Me.GetIndirizziCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetIndirizziCompleted(Me, New GetIndirizziCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/GetIndirizziSintetici", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetIndirizziSintetici(ByVal pw As String, ByVal codiceCliente As Integer) As System.Data.DataTable
        ' Same arguments as GetIndirizzi, but a separate remote operation with its own action name
        ' and its own DataTable reply.
        Dim results() As Object = Me.Invoke("GetIndirizziSintetici", New Object() {pw, codiceCliente})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetIndirizziSinteticiAsync(ByVal pw As String, ByVal codiceCliente As Integer)
        Me.GetIndirizziSinteticiAsync(pw, codiceCliente, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazy callback setup, then a non-blocking call with {pw, codiceCliente}.
    ''' </summary>
    Public Overloads Sub GetIndirizziSinteticiAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
        If (Me.GetIndirizziSinteticiOperationCompleted Is Nothing) Then
            Me.GetIndirizziSinteticiOperationCompleted = AddressOf Me.OnGetIndirizziSinteticiOperationCompleted
        End If
        Me.InvokeAsync("GetIndirizziSintetici", New Object() {pw, codiceCliente}, Me.GetIndirizziSinteticiOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetIndirizziSinteticiOperationCompleted(ByVal arg As Object)
        ' Replies are dropped when nothing is attached to GetIndirizziSinteticiCompleted.
        If (Not (Me.GetIndirizziSinteticiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetIndirizziSinteticiCompleted(Me, New GetIndirizziSinteticiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Parameter order matches AddIndirizzo, with codiceCliente and TipoIndirizzo in the second and
    ''' third positions.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/UpdateIndirizzo", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateIndirizzo(ByVal pw As String, ByVal codiceCliente As Integer, ByVal TipoIndirizzo As Integer, ByVal nazione As Integer, ByVal comune As Integer, ByVal cap As String, ByVal indirizzo As String, ByVal frazione As String) As Integer
        ' For example, UpdateIndirizzo(pw, 15, 1, 3, 120, cap, indirizzo, frazione) sends {pw, 15,
        ' 1, 3, 120, cap, indirizzo, frazione}. Swapping any two integers would still serialize
        ' without error but would send them under the wrong element names.
        Dim results() As Object = Me.Invoke("UpdateIndirizzo", New Object() {pw, codiceCliente, TipoIndirizzo, nazione, comune, cap, indirizzo, frazione})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub UpdateIndirizzoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal TipoIndirizzo As Integer, ByVal nazione As Integer, ByVal comune As Integer, ByVal cap As String, ByVal indirizzo As String, ByVal frazione As String)
        Me.UpdateIndirizzoAsync(pw, codiceCliente, TipoIndirizzo, nazione, comune, cap, indirizzo, frazione, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState rides along to UpdateIndirizzoCompleted. The eight request values keep the order
    ''' of the blocking method.
    ''' </summary>
    Public Overloads Sub UpdateIndirizzoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal TipoIndirizzo As Integer, ByVal nazione As Integer, ByVal comune As Integer, ByVal cap As String, ByVal indirizzo As String, ByVal frazione As String, ByVal userState As Object)
        If (Me.UpdateIndirizzoOperationCompleted Is Nothing) Then
            Me.UpdateIndirizzoOperationCompleted = AddressOf Me.OnUpdateIndirizzoOperationCompleted
        End If
        Me.InvokeAsync("UpdateIndirizzo", New Object() {pw, codiceCliente, TipoIndirizzo, nazione, comune, cap, indirizzo, frazione}, Me.UpdateIndirizzoOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateIndirizzoOperationCompleted(ByVal arg As Object)
        ' No subscriber means the Integer reply of the asynchronous update is lost.
        If (Not (Me.UpdateIndirizzoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateIndirizzoCompleted(Me, New UpdateIndirizzoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns an Integer rather than the Boolean used by DeleteCliente.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/DeleteIndirizzo", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteIndirizzo(ByVal pw As String, ByVal clienteID As Integer, ByVal tipoIndirizzo As Integer) As Integer
        ' Sends {pw, clienteID, tipoIndirizzo}. Only the address type is given alongside the
        ' client identifier.
        Dim results() As Object = Me.Invoke("DeleteIndirizzo", New Object() {pw, clienteID, tipoIndirizzo})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub DeleteIndirizzoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipoIndirizzo As Integer)
        Me.DeleteIndirizzoAsync(pw, clienteID, tipoIndirizzo, Nothing)
    End Sub
    
    ''' <summary>
    ''' The completion, with its Integer result, is reported through DeleteIndirizzoCompleted.
    ''' </summary>
    Public Overloads Sub DeleteIndirizzoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipoIndirizzo As Integer, ByVal userState As Object)
        If (Me.DeleteIndirizzoOperationCompleted Is Nothing) Then
            Me.DeleteIndirizzoOperationCompleted = AddressOf Me.OnDeleteIndirizzoOperationCompleted
        End If
        Me.InvokeAsync("DeleteIndirizzo", New Object() {pw, clienteID, tipoIndirizzo}, Me.DeleteIndirizzoOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteIndirizzoOperationCompleted(ByVal arg As Object)
        ' Skipped entirely when no handler is registered.
        If (Not (Me.DeleteIndirizzoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteIndirizzoCompleted(Me, New DeleteIndirizzoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' IdCliente is capitalized here, unlike other parameters. Its value is still sent as the
    ''' second element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/TipiIndirizzoDisponibili", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TipiIndirizzoDisponibili(ByVal pw As String, ByVal IdCliente As Integer) As System.Data.DataTable
        Dim results() As Object = Me.Invoke("TipiIndirizzoDisponibili", New Object() {pw, IdCliente})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub TipiIndirizzoDisponibiliAsync(ByVal pw As String, ByVal IdCliente As Integer)
        Me.TipiIndirizzoDisponibiliAsync(pw, IdCliente, Nothing)
    End Sub
    
    ''' <summary>
    ''' Standard asynchronous pattern. The DataTable comes back in
    ''' TipiIndirizzoDisponibiliCompletedEventArgs.
    ''' </summary>
    Public Overloads Sub TipiIndirizzoDisponibiliAsync(ByVal pw As String, ByVal IdCliente As Integer, ByVal userState As Object)
        If (Me.TipiIndirizzoDisponibiliOperationCompleted Is Nothing) Then
            Me.TipiIndirizzoDisponibiliOperationCompleted = AddressOf Me.OnTipiIndirizzoDisponibiliOperationCompleted
        End If
        Me.InvokeAsync("TipiIndirizzoDisponibili", New Object() {pw, IdCliente}, Me.TipiIndirizzoDisponibiliOperationCompleted, userState)
    End Sub
    
    Private Sub OnTipiIndirizzoDisponibiliOperationCompleted(ByVal arg As Object)
        If (Not (Me.TipiIndirizzoDisponibiliCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TipiIndirizzoDisponibiliCompleted(Me, New TipiIndirizzoDisponibiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action name contains the accented character à. It must stay byte-for-byte equal to the
    ''' server's operation and to the string given to Invoke below.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/GetLocalitàCompleta", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetLocalitàCompleta(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipoIndirizzo As Integer) As String
        ' The string passed to Invoke must equal this method's own name, including the à, or the
        ' SOAP metadata for the call cannot be found.
        Dim results() As Object = Me.Invoke("GetLocalitàCompleta", New Object() {pw, codiceCliente, tipoIndirizzo})
        ' The reply is a single String, taken from element 0.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub GetLocalitàCompletaAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipoIndirizzo As Integer)
        Me.GetLocalitàCompletaAsync(pw, codiceCliente, tipoIndirizzo, Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses the same accented operation name string as the blocking call, because that name selects
    ''' the metadata.
    ''' </summary>
    Public Overloads Sub GetLocalitàCompletaAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipoIndirizzo As Integer, ByVal userState As Object)
        If (Me.GetLocalitàCompletaOperationCompleted Is Nothing) Then
            Me.GetLocalitàCompletaOperationCompleted = AddressOf Me.OnGetLocalitàCompletaOperationCompleted
        End If
        Me.InvokeAsync("GetLocalitàCompleta", New Object() {pw, codiceCliente, tipoIndirizzo}, Me.GetLocalitàCompletaOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetLocalitàCompletaOperationCompleted(ByVal arg As Object)
        ' When nothing is subscribed, the String reply is discarded.
        If (Not (Me.GetLocalitàCompletaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetLocalitàCompletaCompleted(Me, New GetLocalitàCompletaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Two-argument operation returning a DataTable, with the same binding settings as the rest.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/GetRecapiti", RequestNamespace:="http://www.webservice.example/", ResponseNamespace:="http://www.webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetRecapiti(ByVal pw As String, ByVal codiceCliente As Integer) As System.Data.DataTable
        Dim results() As Object = Me.Invoke("GetRecapiti", New Object() {pw, codiceCliente})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetRecapitiAsync(ByVal pw As String, ByVal codiceCliente As Integer)
        Me.GetRecapitiAsync(pw, codiceCliente, Nothing)
    End Sub
    
    ''' <summary>
    ''' The callback is created once and reused. The result arrives through GetRecapitiCompleted,
    ''' together with this userState.
    ''' </summary>
    Public Overloads Sub GetRecapitiAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
        If (Me.GetRecapitiOperationCompleted Is Nothing) Then
            Me.GetRecapitiOperationCompleted = AddressOf Me.OnGetRecapitiOperationCompleted
        End If
        Me.InvokeAsync("GetRecapiti", New Object() {pw, codiceCliente}, Me.GetRecapitiOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetRecapitiOperationCompleted(ByVal arg As Object)
        ' Builds and raises GetRecapitiCompletedEventArgs only when a handler is attached.
        If (Not (Me.GetRecapitiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetRecapitiCompleted(Me, New GetRecapitiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
