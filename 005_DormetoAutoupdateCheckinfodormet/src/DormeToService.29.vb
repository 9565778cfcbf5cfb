' Wraps a remote SOAP web service as a client proxy: each remote operation gets a blocking method,
' two asynchronous overloads and a private completion handler. A blocking call packs its arguments
' into an object array in signature order, hands it to the base class Invoke and casts the first
' element of the reply array to the declared return type. An asynchronous call creates its
' completion delegate once per instance, starts InvokeAsync with the same operation name and
' array, and returns at once. When the reply or an error arrives, the base class calls the
' handler, which raises the matching Completed event only if something is subscribed. Option
' Strict Off lets the implicit conversions and late binding that the casts rely on compile.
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
    ''' The attribute sets the SOAPAction header and selects document/literal with wrapped
    ''' parameters, so the request body is one element named after the operation, with one child
    ''' element per parameter in the given namespaces. Changing the action or namespaces changes the
    ''' message the server receives, and the server would then no longer match it to the operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetRecapiti2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetRecapiti2(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoRecapito) As System.Data.DataTable
        ' Invoke finds this method's metadata by the name passed in, serializes the array
        ' positionally against the declared parameters, and blocks until the reply is read. A SOAP
        ' fault surfaces as a SoapException and a transport failure as a WebException, so the
        ' caller must handle both. Reordering the array without reordering the parameters would
        ' send values under the wrong element names.
        Dim results() As Object = Me.Invoke("GetRecapiti2", New Object() {pw, codiceCliente, tipo})
        ' The first reply element holds the return value, here a DataTable that XmlSerializer
        ' rebuilds from the schema and data in the response. If it arrives as Nothing, the method
        ' returns Nothing rather than an empty table.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    ''' <summary>
    ''' Passing Nothing as userState means the caller cannot tell this call apart from others of the
    ''' same operation when the shared Completed event fires.
    ''' </summary>
    Public Overloads Sub GetRecapiti2Async(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoRecapito)
        Me.GetRecapiti2Async(pw, codiceCliente, tipo, Nothing)
    End Sub
    
    Public Overloads Sub GetRecapiti2Async(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoRecapito, ByVal userState As Object)
        ' The delegate is created on first use and stored in an instance field, so every later
        ' call of this operation reuses the same callback object instead of allocating a new one.
        If (Me.GetRecapiti2OperationCompleted Is Nothing) Then
            Me.GetRecapiti2OperationCompleted = AddressOf Me.OnGetRecapiti2OperationCompleted
        End If
        ' InvokeAsync reuses the metadata of the blocking GetRecapiti2 method by name, so renaming
        ' that method or its attribute breaks this call as well. It captures the current
        ' synchronization context, so the callback runs on the thread that started the call when
        ' that thread has one, such as a UI thread.
        Me.InvokeAsync("GetRecapiti2", New Object() {pw, codiceCliente, tipo}, Me.GetRecapiti2OperationCompleted, userState)
    End Sub
    
    Private Sub OnGetRecapiti2OperationCompleted(ByVal arg As Object)
        ' The check reads the event's backing field; with no subscriber the reply is dropped, and
        ' any error or cancellation it carried is discarded silently as well.
        If (Not (Me.GetRecapiti2CompletedEvent) Is Nothing) Then
            ' The base class always hands this callback an InvokeCompletedEventArgs, so the cast
            ' cannot fail for calls started by the overload above.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied into the operation-specific args.
            ' An error is delivered through Error instead of being thrown, so a handler must check
            ' Error and Cancelled before reading the result.
            RaiseEvent GetRecapiti2Completed(Me, New GetRecapiti2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike GetRecapiti2, the contact type here is a plain Integer, so it is sent as a number
    ''' rather than as an enumeration member name; callers must pass the numeric code the server
    ''' expects.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateRecapito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateRecapito(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal nuovoValore As String, ByVal tipo As Integer) As Integer
        ' Five values go out in signature order, the current value before the replacement value;
        ' swapping the two strings would send each under the other's element name.
        Dim results() As Object = Me.Invoke("UpdateRecapito", New Object() {pw, clienteID, valore, nuovoValore, tipo})
        ' The reply is unboxed to Integer; under VB rules a Nothing result would become 0 rather
        ' than raising an error.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub UpdateRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal nuovoValore As String, ByVal tipo As Integer)
        ' Delegates to the six-argument overload with no user state, so it shares its callback
        ' field and completion path.
        Me.UpdateRecapitoAsync(pw, clienteID, valore, nuovoValore, tipo, Nothing)
    End Sub
    
    Public Overloads Sub UpdateRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal nuovoValore As String, ByVal tipo As Integer, ByVal userState As Object)
        ' Same lazy, once per instance delegate setup as the other operations; each operation
        ' keeps its own field, so handlers never receive another operation's replies.
        If (Me.UpdateRecapitoOperationCompleted Is Nothing) Then
            Me.UpdateRecapitoOperationCompleted = AddressOf Me.OnUpdateRecapitoOperationCompleted
        End If
        ' The operation name string must stay equal to the blocking method's name, because
        ' InvokeAsync looks up serialization metadata by it.
        Me.InvokeAsync("UpdateRecapito", New Object() {pw, clienteID, valore, nuovoValore, tipo}, Me.UpdateRecapitoOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateRecapitoOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the integer reply is lost; subscribe to UpdateRecapitoCompleted
        ' before calling the asynchronous overloads.
        If (Not (Me.UpdateRecapitoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateRecapitoCompleted(Me, New UpdateRecapitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Posts a new contact value for a client; the wrapper element and action come from this
    ''' attribute, and the integer reply is returned unchanged to the caller.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddRecapito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddRecapito(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal tipo As Integer) As Integer
        ' The array has four entries in signature order: password, client ID, value, type number.
        Dim results() As Object = Me.Invoke("AddRecapito", New Object() {pw, clienteID, valore, tipo})
        ' The integer comes back as sent by the server; this proxy attaches no meaning to
        ' particular values.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub AddRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal tipo As Integer)
        Me.AddRecapitoAsync(pw, clienteID, valore, tipo, Nothing)
    End Sub
    
    Public Overloads Sub AddRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal tipo As Integer, ByVal userState As Object)
        ' The field is assigned only when empty, so concurrent calls all share the single handler,
        ' and the userState passed to each is how the event handler can tell them apart.
        If (Me.AddRecapitoOperationCompleted Is Nothing) Then
            Me.AddRecapitoOperationCompleted = AddressOf Me.OnAddRecapitoOperationCompleted
        End If
        Me.InvokeAsync("AddRecapito", New Object() {pw, clienteID, valore, tipo}, Me.AddRecapitoOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddRecapitoOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddRecapitoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raised args carry the same userState object the caller passed in, so reference
            ' comparison identifies which AddRecapito call finished.
            RaiseEvent AddRecapitoCompleted(Me, New AddRecapitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Removal takes only the client ID and the value text, with no type, so the server decides
    ''' which contact the value identifies.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteRecapito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteRecapito(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String) As Integer
        ' Three values in signature order; Invoke blocks the calling thread for the full network
        ' round trip.
        Dim results() As Object = Me.Invoke("DeleteRecapito", New Object() {pw, clienteID, valore})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub DeleteRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String)
        Me.DeleteRecapitoAsync(pw, clienteID, valore, Nothing)
    End Sub
    
    Public Overloads Sub DeleteRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal userState As Object)
        ' Lazy delegate setup identical in shape to the other operations; the field is shared by
        ' both DeleteRecapitoAsync overloads.
        If (Me.DeleteRecapitoOperationCompleted Is Nothing) Then
            Me.DeleteRecapitoOperationCompleted = AddressOf Me.OnDeleteRecapitoOperationCompleted
        End If
        Me.InvokeAsync("DeleteRecapito", New Object() {pw, clienteID, valore}, Me.DeleteRecapitoOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteRecapitoOperationCompleted(ByVal arg As Object)
        ' Replies arriving with no DeleteRecapitoCompleted subscriber are discarded, errors
        ' included.
        If (Not (Me.DeleteRecapitoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteRecapitoCompleted(Me, New DeleteRecapitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Answers a yes/no question about a client and a numeric contact type; the next three
    ''' operations ask the same for fixed types and need no type argument.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasRecapito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function HasRecapito(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As Integer) As Boolean
        Dim results() As Object = Me.Invoke("HasRecapito", New Object() {pw, clienteID, tipo})
        ' The reply is unboxed to Boolean; under VB rules a Nothing result would read as False,
        ' which callers cannot tell from a real negative answer.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub HasRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As Integer)
        ' Passes Nothing as user state, so overlapping HasRecapito calls started this way cannot
        ' be told apart in the event.
        Me.HasRecapitoAsync(pw, clienteID, tipo, Nothing)
    End Sub
    
    Public Overloads Sub HasRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As Integer, ByVal userState As Object)
        If (Me.HasRecapitoOperationCompleted Is Nothing) Then
            Me.HasRecapitoOperationCompleted = AddressOf Me.OnHasRecapitoOperationCompleted
        End If
        ' The array order matches the parameter order of HasRecapito, which InvokeAsync uses for
        ' serialization.
        Me.InvokeAsync("HasRecapito", New Object() {pw, clienteID, tipo}, Me.HasRecapitoOperationCompleted, userState)
    End Sub
    
    Private Sub OnHasRecapitoOperationCompleted(ByVal arg As Object)
        If (Not (Me.HasRecapitoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean stays inside the Results array until the event args expose it to the
            ' handler.
            RaiseEvent HasRecapitoCompleted(Me, New HasRecapitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes only the password and client ID; the contact kind is fixed by the operation name on
    ''' the server side.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasMobilePhone", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function HasMobilePhone(ByVal pw As String, ByVal clienteID As Integer) As Boolean
        Dim results() As Object = Me.Invoke("HasMobilePhone", New Object() {pw, clienteID})
        ' As with the other Boolean operations, the value is cast from the first reply element.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub HasMobilePhoneAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.HasMobilePhoneAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub HasMobilePhoneAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        ' Creates this operation's callback once; it stays set for the life of the proxy instance.
        If (Me.HasMobilePhoneOperationCompleted Is Nothing) Then
            Me.HasMobilePhoneOperationCompleted = AddressOf Me.OnHasMobilePhoneOperationCompleted
        End If
        Me.InvokeAsync("HasMobilePhone", New Object() {pw, clienteID}, Me.HasMobilePhoneOperationCompleted, userState)
    End Sub
    
    Private Sub OnHasMobilePhoneOperationCompleted(ByVal arg As Object)
        If (Not (Me.HasMobilePhoneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised on the synchronization context captured when the call started, so a UI
            ' handler may touch controls directly.
            RaiseEvent HasMobilePhoneCompleted(Me, New HasMobilePhoneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same shape as HasMobilePhone: two arguments, one Boolean reply.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasEmail", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function HasEmail(ByVal pw As String, ByVal clienteID As Integer) As Boolean
        Dim results() As Object = Me.Invoke("HasEmail", New Object() {pw, clienteID})
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub HasEmailAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.HasEmailAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub HasEmailAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        ' The callback field is set only once and reused by every later call of this operation.
        If (Me.HasEmailOperationCompleted Is Nothing) Then
            Me.HasEmailOperationCompleted = AddressOf Me.OnHasEmailOperationCompleted
        End If
        Me.InvokeAsync("HasEmail", New Object() {pw, clienteID}, Me.HasEmailOperationCompleted, userState)
    End Sub
    
    Private Sub OnHasEmailOperationCompleted(ByVal arg As Object)
        If (Not (Me.HasEmailCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers get the error, cancellation flag and user state alongside the result.
            RaiseEvent HasEmailCompleted(Me, New HasEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Two-argument Boolean query; its flow matches HasEmail.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasFax", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function HasFax(ByVal pw As String, ByVal clienteID As Integer) As Boolean
        Dim results() As Object = Me.Invoke("HasFax", New Object() {pw, clienteID})
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub HasFaxAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.HasFaxAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub HasFaxAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.HasFaxOperationCompleted Is Nothing) Then
            Me.HasFaxOperationCompleted = AddressOf Me.OnHasFaxOperationCompleted
        End If
        ' Returns immediately; the outcome is only visible through HasFaxCompleted.
        Me.InvokeAsync("HasFax", New Object() {pw, clienteID}, Me.HasFaxOperationCompleted, userState)
    End Sub
    
    Private Sub OnHasFaxOperationCompleted(ByVal arg As Object)
        If (Not (Me.HasFaxCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent HasFaxCompleted(Me, New HasFaxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Two-argument Boolean query; its flow matches HasFax.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasTelephone", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function HasTelephone(ByVal pw As String, ByVal clienteID As Integer) As Boolean
        Dim results() As Object = Me.Invoke("HasTelephone", New Object() {pw, clienteID})
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub HasTelephoneAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.HasTelephoneAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub HasTelephoneAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.HasTelephoneOperationCompleted Is Nothing) Then
            Me.HasTelephoneOperationCompleted = AddressOf Me.OnHasTelephoneOperationCompleted
        End If
        ' A failure here is reported through the event's Error, not thrown to this caller.
        Me.InvokeAsync("HasTelephone", New Object() {pw, clienteID}, Me.HasTelephoneOperationCompleted, userState)
    End Sub
    
    Private Sub OnHasTelephoneOperationCompleted(ByVal arg As Object)
        If (Not (Me.HasTelephoneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent HasTelephoneCompleted(Me, New HasTelephoneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The array attribute makes each Ricerca item a non-nullable element, so a Nothing entry in
    ''' the array is left out of the request instead of being written as a nil element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CercaCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CercaCliente(ByVal pw As String, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal ric() As Ricerca) As System.Data.DataTable
        ' The search criteria travel as one wrapped array element; the returned DataTable holds
        ' whatever rows and columns the server chose, so callers should read columns by name.
        Dim results() As Object = Me.Invoke("CercaCliente", New Object() {pw, ric})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub CercaClienteAsync(ByVal pw As String, ByVal ric() As Ricerca)
        ' Convenience overload with no user state; it shares the callback and event of the
        ' three-argument form.
        Me.CercaClienteAsync(pw, ric, Nothing)
    End Sub
    
    Public Overloads Sub CercaClienteAsync(ByVal pw As String, ByVal ric() As Ricerca, ByVal userState As Object)
        If (Me.CercaClienteOperationCompleted Is Nothing) Then
            Me.CercaClienteOperationCompleted = AddressOf Me.OnCercaClienteOperationCompleted
        End If
        ' The Ricerca array is serialized when the request is written, so changing its items after
        ' this call returns can affect what is sent.
        Me.InvokeAsync("CercaCliente", New Object() {pw, ric}, Me.CercaClienteOperationCompleted, userState)
    End Sub
    
    Private Sub OnCercaClienteOperationCompleted(ByVal arg As Object)
        If (Not (Me.CercaClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Only subscribers of CercaClienteCompleted see the table; without one, the reply is
            ' dropped.
            RaiseEvent CercaClienteCompleted(Me, New CercaClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Adds an operator ID after the search criteria; the criteria array gets the same non-nullable
    ''' item rule as in CercaCliente.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CercaClienteOperatore", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CercaClienteOperatore(ByVal pw As String, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal ric() As Ricerca, ByVal idOperatore As Integer) As System.Data.DataTable
        ' Three values in signature order: password, criteria array, operator ID.
        Dim results() As Object = Me.Invoke("CercaClienteOperatore", New Object() {pw, ric, idOperatore})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub CercaClienteOperatoreAsync(ByVal pw As String, ByVal ric() As Ricerca, ByVal idOperatore As Integer)
        Me.CercaClienteOperatoreAsync(pw, ric, idOperatore, Nothing)
    End Sub
    
    Public Overloads Sub CercaClienteOperatoreAsync(ByVal pw As String, ByVal ric() As Ricerca, ByVal idOperatore As Integer, ByVal userState As Object)
        If (Me.CercaClienteOperatoreOperationCompleted Is Nothing) Then
            Me.CercaClienteOperatoreOperationCompleted = AddressOf Me.OnCercaClienteOperatoreOperationCompleted
        End If
        ' The operation name must match the blocking method exactly, or InvokeAsync cannot find
        ' its metadata.
        Me.InvokeAsync("CercaClienteOperatore", New Object() {pw, ric, idOperatore}, Me.CercaClienteOperatoreOperationCompleted, userState)
    End Sub
    
    Private Sub OnCercaClienteOperatoreOperationCompleted(ByVal arg As Object)
        If (Not (Me.CercaClienteOperatoreCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CercaClienteOperatoreCompleted(Me, New CercaClienteOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up one order by its integer code and returns it as a DataTable.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetOrdine(ByVal pw As String, ByVal codice As Integer) As System.Data.DataTable
        Dim results() As Object = Me.Invoke("GetOrdine", New Object() {pw, codice})
        ' A Nothing reply is passed through as Nothing, so callers should test for it before
        ' reading rows.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetOrdineAsync(ByVal pw As String, ByVal codice As Integer)
        Me.GetOrdineAsync(pw, codice, Nothing)
    End Sub
    
    Public Overloads Sub GetOrdineAsync(ByVal pw As String, ByVal codice As Integer, ByVal userState As Object)
        If (Me.GetOrdineOperationCompleted Is Nothing) Then
            Me.GetOrdineOperationCompleted = AddressOf Me.OnGetOrdineOperationCompleted
        End If
        ' Returns immediately; the table is delivered later through GetOrdineCompleted.
        Me.InvokeAsync("GetOrdine", New Object() {pw, codice}, Me.GetOrdineOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetOrdineCompleted(Me, New GetOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Maps an order code to an integer client ID taken from the first reply element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetClienteFromOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetClienteFromOrdine(ByVal pw As String, ByVal codiceOrdine As Integer) As Integer
        Dim results() As Object = Me.Invoke("GetClienteFromOrdine", New Object() {pw, codiceOrdine})
        ' Under VB rules a Nothing reply would become 0, which callers must not mistake for a real
        ' client ID.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub GetClienteFromOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer)
        Me.GetClienteFromOrdineAsync(pw, codiceOrdine, Nothing)
    End Sub
    
    Public Overloads Sub GetClienteFromOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal userState As Object)
        If (Me.GetClienteFromOrdineOperationCompleted Is Nothing) Then
            Me.GetClienteFromOrdineOperationCompleted = AddressOf Me.OnGetClienteFromOrdineOperationCompleted
        End If
        ' The callback field for this operation is filled on first use and reused afterwards.
        Me.InvokeAsync("GetClienteFromOrdine", New Object() {pw, codiceOrdine}, Me.GetClienteFromOrdineOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetClienteFromOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetClienteFromOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetClienteFromOrdineCompleted(Me, New GetClienteFromOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the order's state as a raw integer; no enumeration is applied on this side.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetStatoOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetStatoOrdine(ByVal pw As String, ByVal idOrdine As Integer) As Integer
        Dim results() As Object = Me.Invoke("GetStatoOrdine", New Object() {pw, idOrdine})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub GetStatoOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer)
        Me.GetStatoOrdineAsync(pw, idOrdine, Nothing)
    End Sub
    
    Public Overloads Sub GetStatoOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal userState As Object)
        If (Me.GetStatoOrdineOperationCompleted Is Nothing) Then
            Me.GetStatoOrdineOperationCompleted = AddressOf Me.OnGetStatoOrdineOperationCompleted
        End If
        ' Starts the request and returns; the state code arrives through GetStatoOrdineCompleted.
        Me.InvokeAsync("GetStatoOrdine", New Object() {pw, idOrdine}, Me.GetStatoOrdineOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetStatoOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetStatoOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetStatoOrdineCompleted(Me, New GetStatoOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The TipoOrdine argument is serialized as its enumeration member name, so the server must
    ''' know every member the client sends.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetOrdini", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetOrdini(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoOrdine) As System.Data.DataTable
        Dim results() As Object = Me.Invoke("GetOrdini", New Object() {pw, codiceCliente, tipo})
        ' The DataTable is cast straight from the first reply element, as in the other
        ' table-returning operations.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetOrdiniAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoOrdine)
        Me.GetOrdiniAsync(pw, codiceCliente, tipo, Nothing)
    End Sub
    
    Public Overloads Sub GetOrdiniAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoOrdine, ByVal userState As Object)
        If (Me.GetOrdiniOperationCompleted Is Nothing) Then
            Me.GetOrdiniOperationCompleted = AddressOf Me.OnGetOrdiniOperationCompleted
        End If
        ' Array order must match the parameter order of GetOrdini: password, client code, order
        ' type.
        Me.InvokeAsync("GetOrdini", New Object() {pw, codiceCliente, tipo}, Me.GetOrdiniOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetOrdiniOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetOrdiniCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetOrdiniCompleted(Me, New GetOrdiniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a single integer order code for a client, read from the first reply element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetCodiceUltimoOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetCodiceUltimoOrdine(ByVal pw As String, ByVal clienteID As Integer) As Integer
        Dim results() As Object = Me.Invoke("GetCodiceUltimoOrdine", New Object() {pw, clienteID})
        ' A Nothing reply would unbox to 0 under VB rules, so 0 cannot be told apart from a
        ' missing answer.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub GetCodiceUltimoOrdineAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.GetCodiceUltimoOrdineAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub GetCodiceUltimoOrdineAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.GetCodiceUltimoOrdineOperationCompleted Is Nothing) Then
            Me.GetCodiceUltimoOrdineOperationCompleted = AddressOf Me.OnGetCodiceUltimoOrdineOperationCompleted
        End If
        ' Callers needing several results at once should pass distinct userState objects to match
        ' each reply.
        Me.InvokeAsync("GetCodiceUltimoOrdine", New Object() {pw, clienteID}, Me.GetCodiceUltimoOrdineOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetCodiceUltimoOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetCodiceUltimoOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetCodiceUltimoOrdineCompleted(Me, New GetCodiceUltimoOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The list type goes out as an enumeration member name and the count as a plain integer; the
    ''' parameter name, accent included, becomes the request element name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetListaOrdini", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListaOrdini(ByVal pw As String, ByVal tipo As TipoListaOrdini, ByVal quantità As Integer) As System.Data.DataTable
        ' The array must keep the order password, list type, count to match the declared
        ' parameters.
        Dim results() As Object = Me.Invoke("GetListaOrdini", New Object() {pw, tipo, quantità})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetListaOrdiniAsync(ByVal pw As String, ByVal tipo As TipoListaOrdini, ByVal quantità As Integer)
        Me.GetListaOrdiniAsync(pw, tipo, quantità, Nothing)
    End Sub
    
    Public Overloads Sub GetListaOrdiniAsync(ByVal pw As String, ByVal tipo As TipoListaOrdini, ByVal quantità As Integer, ByVal userState As Object)
        ' Creates the callback delegate once for this operation and keeps it in the instance
        ' field.
        If (Me.GetListaOrdiniOperationCompleted Is Nothing) Then
            Me.GetListaOrdiniOperationCompleted = AddressOf Me.OnGetListaOrdiniOperationCompleted
        End If
        ' As with every asynchronous overload here, results and errors are delivered only through
        ' the operation's completion event, never as a return value or exception.
        Me.InvokeAsync("GetListaOrdini", New Object() {pw, tipo, quantità}, Me.GetListaOrdiniOperationCompleted, userState)
    End Sub
    
End Class
