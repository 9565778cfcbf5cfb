' Client-side calls for ticket operations on a SOAP web service, each sent as a document/literal
' wrapped message through the inherited SoapHttpClientProtocol. Most operations come in three
' shapes. A blocking method hands its arguments to Invoke and casts the first returned element. An
' asynchronous starter lazily binds a completion delegate and passes the same arguments to
' InvokeAsync. A private callback turns the framework's InvokeCompletedEventArgs into a public
' completion event. The userState value travels unchanged from the starter to the raised event, so
' callers can tell overlapping calls apart.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class DormeToService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Invoke looks up this method's metadata by the name string it is given, then reads this
    ''' attribute for the SOAP action and namespaces. The string passed to Invoke must therefore
    ''' equal the method name, and the action and namespaces must match the service contract
    ''' exactly.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketClose", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub TicketClose(ByVal pw As String, ByVal idTicket As Integer)
        ' No result is read. A SOAP fault or transport failure surfaces as an exception thrown
        ' from Invoke. The object array is serialized by position, so its order must follow the
        ' parameter order in the signature.
        Me.Invoke("TicketClose", New Object() {pw, idTicket})
    End Sub
    
    ''' <summary>
    ''' Passes Nothing as userState, so handlers of the completion event cannot tell this call from
    ''' other stateless ones.
    ''' </summary>
    Public Overloads Sub TicketCloseAsync(ByVal pw As String, ByVal idTicket As Integer)
        Me.TicketCloseAsync(pw, idTicket, Nothing)
    End Sub
    
    Public Overloads Sub TicketCloseAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal userState As Object)
        ' The delegate is created on the first asynchronous call and reused by every later one, so
        ' repeated calls do not allocate a new delegate.
        If (Me.TicketCloseOperationCompleted Is Nothing) Then
            Me.TicketCloseOperationCompleted = AddressOf Me.OnTicketCloseOperationCompleted
        End If
        ' Returns at once. The framework later calls the delegate with InvokeCompletedEventArgs
        ' carrying any error, the cancelled flag and the userState given here.
        Me.InvokeAsync("TicketClose", New Object() {pw, idTicket}, Me.TicketCloseOperationCompleted, userState)
    End Sub
    
    Private Sub OnTicketCloseOperationCompleted(ByVal arg As Object)
        ' TicketCloseCompletedEvent is the backing field that VB creates for the event. It is
        ' Nothing when no handler is attached, and in that case the outcome, including any error,
        ' is dropped without notice.
        If (Not (Me.TicketCloseCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' TicketClose returns nothing, so the plain AsyncCompletedEventArgs is enough and no
            ' Results array is passed on.
            RaiseEvent TicketCloseCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketDelete", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TicketDelete(ByVal pw As String, ByVal ticketID As Integer) As Integer
        Dim results() As Object = Me.Invoke("TicketDelete", New Object() {pw, ticketID})
        ' Element 0 holds the service's return value. Because Option Strict is Off, a value that
        ' cannot convert to Integer fails only at run time, as an InvalidCastException.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub TicketDeleteAsync(ByVal pw As String, ByVal ticketID As Integer)
        Me.TicketDeleteAsync(pw, ticketID, Nothing)
    End Sub
    
    Public Overloads Sub TicketDeleteAsync(ByVal pw As String, ByVal ticketID As Integer, ByVal userState As Object)
        If (Me.TicketDeleteOperationCompleted Is Nothing) Then
            Me.TicketDeleteOperationCompleted = AddressOf Me.OnTicketDeleteOperationCompleted
        End If
        ' Several calls may be pending at once, and all of them share the one delegate. Only the
        ' userState given here separates them when they complete.
        Me.InvokeAsync("TicketDelete", New Object() {pw, ticketID}, Me.TicketDeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnTicketDeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.TicketDeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array is handed over rather than a cast value, so reading the
            ' result is left to TicketDeleteCompletedEventArgs and happens when a handler accesses
            ' it.
            RaiseEvent TicketDeleteCompleted(Me, New TicketDeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsTicketGenerabile", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsTicketGenerabile(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer) As Boolean
        ' The third argument is a software ID, sent after clienteID. The reply's first element is
        ' cast to Boolean instead of Integer.
        Dim results() As Object = Me.Invoke("IsTicketGenerabile", New Object() {pw, clienteID, softwareID})
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub IsTicketGenerabileAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer)
        Me.IsTicketGenerabileAsync(pw, clienteID, softwareID, Nothing)
    End Sub
    
    Public Overloads Sub IsTicketGenerabileAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal userState As Object)
        If (Me.IsTicketGenerabileOperationCompleted Is Nothing) Then
            Me.IsTicketGenerabileOperationCompleted = AddressOf Me.OnIsTicketGenerabileOperationCompleted
        End If
        ' The argument array here must list the same values in the same order as the blocking
        ' IsTicketGenerabile, since both target the same SOAP operation.
        Me.InvokeAsync("IsTicketGenerabile", New Object() {pw, clienteID, softwareID}, Me.IsTicketGenerabileOperationCompleted, userState)
    End Sub
    
    Private Sub OnIsTicketGenerabileOperationCompleted(ByVal arg As Object)
        If (Not (Me.IsTicketGenerabileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent IsTicketGenerabileCompleted(Me, New IsTicketGenerabileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsTicketGenerabile2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsTicketGenerabile2(ByVal pw As String, ByVal clienteID As Integer, ByVal TicketID As Integer) As Boolean
        ' This is a separate SOAP action from IsTicketGenerabile. Its third argument is a ticket
        ' ID rather than a software ID, so swapping the two methods sends the wrong kind of ID
        ' without any error.
        Dim results() As Object = Me.Invoke("IsTicketGenerabile2", New Object() {pw, clienteID, TicketID})
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub IsTicketGenerabile2Async(ByVal pw As String, ByVal clienteID As Integer, ByVal TicketID As Integer)
        Me.IsTicketGenerabile2Async(pw, clienteID, TicketID, Nothing)
    End Sub
    
    Public Overloads Sub IsTicketGenerabile2Async(ByVal pw As String, ByVal clienteID As Integer, ByVal TicketID As Integer, ByVal userState As Object)
        If (Me.IsTicketGenerabile2OperationCompleted Is Nothing) Then
            Me.IsTicketGenerabile2OperationCompleted = AddressOf Me.OnIsTicketGenerabile2OperationCompleted
        End If
        Me.InvokeAsync("IsTicketGenerabile2", New Object() {pw, clienteID, TicketID}, Me.IsTicketGenerabile2OperationCompleted, userState)
    End Sub
    
    Private Sub OnIsTicketGenerabile2OperationCompleted(ByVal arg As Object)
        If (Not (Me.IsTicketGenerabile2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent IsTicketGenerabile2Completed(Me, New IsTicketGenerabile2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetPrimoSoftwareAttivoCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPrimoSoftwareAttivoCliente(ByVal pw As String, ByVal clienteID As Integer) As Integer
        ' Returns the first reply element as an Integer. As with the other calls, any fault from
        ' the service is raised as an exception rather than reported through the return value.
        Dim results() As Object = Me.Invoke("GetPrimoSoftwareAttivoCliente", New Object() {pw, clienteID})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub GetPrimoSoftwareAttivoClienteAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.GetPrimoSoftwareAttivoClienteAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub GetPrimoSoftwareAttivoClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.GetPrimoSoftwareAttivoClienteOperationCompleted Is Nothing) Then
            Me.GetPrimoSoftwareAttivoClienteOperationCompleted = AddressOf Me.OnGetPrimoSoftwareAttivoClienteOperationCompleted
        End If
        Me.InvokeAsync("GetPrimoSoftwareAttivoCliente", New Object() {pw, clienteID}, Me.GetPrimoSoftwareAttivoClienteOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetPrimoSoftwareAttivoClienteOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetPrimoSoftwareAttivoClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised on whatever thread the framework uses to deliver the callback.
            ' For InvokeAsync, that thread comes from the synchronization context captured when
            ' the call started.
            RaiseEvent GetPrimoSoftwareAttivoClienteCompleted(Me, New GetPrimoSoftwareAttivoClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketMainUpdate", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TicketMainUpdate(ByVal pw As String, ByVal idTicket As Integer, ByVal oggetto As String, ByVal idProdotto As Integer, ByVal versioneSW As String, ByVal tipo As Integer, ByVal stato As Integer) As Integer
        ' Seven values are serialized by position in exactly the signature's order, starting with
        ' pw and idTicket and ending with tipo and stato. A reordered parameter would be sent
        ' under the wrong element name. The call blocks the caller's thread until the reply
        ' arrives or an exception is thrown.
        Dim results() As Object = Me.Invoke("TicketMainUpdate", New Object() {pw, idTicket, oggetto, idProdotto, versioneSW, tipo, stato})
        Return CType(results(0),Integer)
    End Function
    
End Class
