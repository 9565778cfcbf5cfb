' Client-side proxy for a SOAP web service: each remote operation gets a blocking method that
' packs its arguments into an Object array, passes them to Invoke and casts the first returned
' item to the declared type. Most operations also get two ...Async overloads that start the same
' call through InvokeAsync and return at once. When a reply arrives, a private
' On...OperationCompleted handler unwraps the InvokeCompletedEventArgs and raises the matching
' ...Completed event with the result, error, cancellation flag and caller state. Each callback
' delegate is created on the first async call of its operation and reused afterwards. Option
' Strict Off relaxes implicit narrowing and late binding in this partial class, while Option
' Explicit On still requires declared variables.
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
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOrdinePagatoCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddOrdinePagatoCollab(ByVal pw As String, ByVal ordineID As Integer, ByVal collabID As Integer, ByVal dataPagam As Date) As Integer
        ' Invoke finds the SOAP metadata by this method name, so the string must match the
        ' attributed method's name exactly. The array order must match the parameter order,
        ' because values are written in sequence into the wrapped request element; swapping
        ' ordineID and collabID would send each id under the other's element.
        Dim results() As Object = Me.Invoke("AddOrdinePagatoCollab", New Object() {pw, ordineID, collabID, dataPagam})
        ' results(0) holds the deserialized return value. For example, a reply carrying 42 arrives
        ' as a boxed Integer 42 and is unboxed here. A SOAP fault is raised as an exception from
        ' Invoke, so this line runs only after a successful reply.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddOrdinePagatoCollabAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal collabID As Integer, ByVal dataPagam As Date)
        ' Forwards with Nothing as the user state, so the completion cannot be told apart from
        ' other calls by state, and cannot be cancelled individually by state.
        Me.AddOrdinePagatoCollabAsync(pw, ordineID, collabID, dataPagam, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddOrdinePagatoCollabAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal collabID As Integer, ByVal dataPagam As Date, ByVal userState As Object)
        ' The completion delegate is built only once, on the first async call of this operation,
        ' and is then reused. Later calls skip this branch, so no new delegate is allocated per
        ' request.
        If (Me.AddOrdinePagatoCollabOperationCompleted Is Nothing) Then
            Me.AddOrdinePagatoCollabOperationCompleted = AddressOf Me.OnAddOrdinePagatoCollabOperationCompleted
        End If
        ' Returns immediately. InvokeAsync later calls the delegate on the synchronization context
        ' captured here, so a call started on a UI thread reports back on that thread. A
        ' non-Nothing userState must not match a call that is still pending on this proxy, or
        ' InvokeAsync throws.
        Me.InvokeAsync("AddOrdinePagatoCollab", New Object() {pw, ordineID, collabID, dataPagam}, Me.AddOrdinePagatoCollabOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Bridges the framework's untyped callback to this class's typed completion event. It runs
    ''' once per finished async call, whether that call succeeded, failed or was cancelled.
    ''' </summary>
    Private Sub OnAddOrdinePagatoCollabOperationCompleted(ByVal arg As Object)
        ' Reads the hidden backing field that Visual Basic creates for the event. When no handler
        ' is attached, the handler returns without building any event arguments.
        If (Not (Me.AddOrdinePagatoCollabCompletedEvent) Is Nothing) Then
            ' The cast always holds here, because InvokeAsync supplies an InvokeCompletedEventArgs
            ' to this callback.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array is passed on together with Error, so handlers should check
            ' Error and Cancelled before using the result. On failure the array carries no usable
            ' return value.
            RaiseEvent AddOrdinePagatoCollabCompleted(Me, New AddOrdinePagatoCollabCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ImportoMaturatoCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ImportoMaturatoCollab(ByVal pw As String, ByVal collabID As Integer) As Double
        ' Sends only the password and the collaborator id. The reply's first element is
        ' deserialized as a floating-point number.
        Dim results() As Object = Me.Invoke("ImportoMaturatoCollab", New Object() {pw, collabID})
        ' Unboxes to Double. For example, a reply of 125.5 is returned as 125.5 with no rounding.
        ' Under Visual Basic conversion rules, a Nothing slot would convert to 0 rather than
        ' throw.
        Return CType(results(0),Double)
    End Function
    
    '''<remarks/>
    Public Overloads Sub ImportoMaturatoCollabAsync(ByVal pw As String, ByVal collabID As Integer)
        Me.ImportoMaturatoCollabAsync(pw, collabID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub ImportoMaturatoCollabAsync(ByVal pw As String, ByVal collabID As Integer, ByVal userState As Object)
        ' Same lazy creation as the other operations; this delegate belongs only to
        ' ImportoMaturatoCollab, so its completions never fire another operation's event.
        If (Me.ImportoMaturatoCollabOperationCompleted Is Nothing) Then
            Me.ImportoMaturatoCollabOperationCompleted = AddressOf Me.OnImportoMaturatoCollabOperationCompleted
        End If
        ' Arguments must keep the order pw, collabID to match the wrapped request, which is the
        ' same order the synchronous method uses.
        Me.InvokeAsync("ImportoMaturatoCollab", New Object() {pw, collabID}, Me.ImportoMaturatoCollabOperationCompleted, userState)
    End Sub
    
    Private Sub OnImportoMaturatoCollabOperationCompleted(ByVal arg As Object)
        ' Skips building the typed arguments when nobody listens, so an unobserved async call
        ' still completes without allocating anything.
        If (Not (Me.ImportoMaturatoCollabCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw results so that subscribers read a Double result instead of indexing
            ' an Object array themselves.
            RaiseEvent ImportoMaturatoCollabCompleted(Me, New ImportoMaturatoCollabCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AzzeraPagamentiCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AzzeraPagamentiCollab(ByVal pw As String, ByVal collabID As Integer) As Boolean
        ' Uses the same two-argument request shape as ImportoMaturatoCollab, but the reply is read
        ' as a Boolean flag.
        Dim results() As Object = Me.Invoke("AzzeraPagamentiCollab", New Object() {pw, collabID})
        ' Unboxes the flag. Under Visual Basic conversion rules, a Nothing slot would become
        ' False, which could not be told apart from a real False reply.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AzzeraPagamentiCollabAsync(ByVal pw As String, ByVal collabID As Integer)
        Me.AzzeraPagamentiCollabAsync(pw, collabID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AzzeraPagamentiCollabAsync(ByVal pw As String, ByVal collabID As Integer, ByVal userState As Object)
        ' Lazily binds the completion handler for this operation, so every later async call shares
        ' one delegate.
        If (Me.AzzeraPagamentiCollabOperationCompleted Is Nothing) Then
            Me.AzzeraPagamentiCollabOperationCompleted = AddressOf Me.OnAzzeraPagamentiCollabOperationCompleted
        End If
        ' The request is sent in the background; any server fault is reported through the
        ' completion event's Error instead of being thrown here.
        Me.InvokeAsync("AzzeraPagamentiCollab", New Object() {pw, collabID}, Me.AzzeraPagamentiCollabOperationCompleted, userState)
    End Sub
    
    Private Sub OnAzzeraPagamentiCollabOperationCompleted(ByVal arg As Object)
        ' Guard against raising with no subscribers, mirroring the other handlers.
        If (Not (Me.AzzeraPagamentiCollabCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event arguments carry the Boolean reply together with the error and cancellation
            ' state of this call.
            RaiseEvent AzzeraPagamentiCollabCompleted(Me, New AzzeraPagamentiCollabCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetUltimoPagamentoCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetUltimoPagamentoCollab(ByVal pw As String, ByVal collabID As Integer) As Date
        ' The reply element is deserialized as a date-time value.
        Dim results() As Object = Me.Invoke("GetUltimoPagamentoCollab", New Object() {pw, collabID})
        ' Unboxes to Date. Under Visual Basic conversion rules, a Nothing slot would become Date's
        ' default value, midnight of 1 January of year 1, rather than throw.
        Return CType(results(0),Date)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetUltimoPagamentoCollabAsync(ByVal pw As String, ByVal collabID As Integer)
        Me.GetUltimoPagamentoCollabAsync(pw, collabID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetUltimoPagamentoCollabAsync(ByVal pw As String, ByVal collabID As Integer, ByVal userState As Object)
        ' Creates the delegate once; replacing this field while a call is pending would route that
        ' call's completion to the new target.
        If (Me.GetUltimoPagamentoCollabOperationCompleted Is Nothing) Then
            Me.GetUltimoPagamentoCollabOperationCompleted = AddressOf Me.OnGetUltimoPagamentoCollabOperationCompleted
        End If
        ' Only pw and collabID travel to the service; userState stays on the client and is handed
        ' back unchanged in the completion event.
        Me.InvokeAsync("GetUltimoPagamentoCollab", New Object() {pw, collabID}, Me.GetUltimoPagamentoCollabOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetUltimoPagamentoCollabOperationCompleted(ByVal arg As Object)
        ' Checks the event's backing field before doing any work.
        If (Not (Me.GetUltimoPagamentoCollabCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed arguments expose the Date reply to subscribers together with the error and
            ' cancellation information.
            RaiseEvent GetUltimoPagamentoCollabCompleted(Me, New GetUltimoPagamentoCollabCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOrdineRivCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddOrdineRivCollab(ByVal pw As String, ByVal ordineID As Integer, ByVal collabID As Integer) As Integer
        ' Three-argument request: the ordineID comes before the collabID, the same order as in
        ' AddOrdinePagatoCollab but without the payment date.
        Dim results() As Object = Me.Invoke("AddOrdineRivCollab", New Object() {pw, ordineID, collabID})
        ' Returns the integer from the reply's first element unchanged; for example, a reply of 3
        ' yields 3.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddOrdineRivCollabAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal collabID As Integer)
        Me.AddOrdineRivCollabAsync(pw, ordineID, collabID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddOrdineRivCollabAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal collabID As Integer, ByVal userState As Object)
        ' Lazy, once-per-proxy creation of the completion delegate for this operation.
        If (Me.AddOrdineRivCollabOperationCompleted Is Nothing) Then
            Me.AddOrdineRivCollabOperationCompleted = AddressOf Me.OnAddOrdineRivCollabOperationCompleted
        End If
        ' The array must list pw, ordineID, collabID in this order, identical to the synchronous
        ' call, so both paths send the same request.
        Me.InvokeAsync("AddOrdineRivCollab", New Object() {pw, ordineID, collabID}, Me.AddOrdineRivCollabOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddOrdineRivCollabOperationCompleted(ByVal arg As Object)
        ' Runs the raise only when at least one handler is attached.
        If (Not (Me.AddOrdineRivCollabCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands the Integer reply to subscribers through this operation's own event arguments
            ' type.
            RaiseEvent AddOrdineRivCollabCompleted(Me, New AddOrdineRivCollabCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/QueryOrdineRivCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function QueryOrdineRivCollab(ByVal pw As String, ByVal ordineID As Integer) As Integer
        ' Queries by order id alone, with no collaborator id, and reads an integer reply.
        Dim results() As Object = Me.Invoke("QueryOrdineRivCollab", New Object() {pw, ordineID})
        ' Unboxes the integer result from the first result slot.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub QueryOrdineRivCollabAsync(ByVal pw As String, ByVal ordineID As Integer)
        Me.QueryOrdineRivCollabAsync(pw, ordineID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub QueryOrdineRivCollabAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
        ' Stores the handler delegate on first use only.
        If (Me.QueryOrdineRivCollabOperationCompleted Is Nothing) Then
            Me.QueryOrdineRivCollabOperationCompleted = AddressOf Me.OnQueryOrdineRivCollabOperationCompleted
        End If
        ' Sends pw and ordineID asynchronously; completion arrives through the handler bound
        ' above.
        Me.InvokeAsync("QueryOrdineRivCollab", New Object() {pw, ordineID}, Me.QueryOrdineRivCollabOperationCompleted, userState)
    End Sub
    
    Private Sub OnQueryOrdineRivCollabOperationCompleted(ByVal arg As Object)
        ' Avoids allocating event arguments when the event has no subscribers.
        If (Not (Me.QueryOrdineRivCollabCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the Integer reply for subscribers of QueryOrdineRivCollabCompleted.
            RaiseEvent QueryOrdineRivCollabCompleted(Me, New QueryOrdineRivCollabCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteOrdineRivCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub DeleteOrdineRivCollab(ByVal pw As String, ByVal ordineID As Integer)
        ' The operation has no return value, so the array returned by Invoke is discarded. Success
        ' shows only as the absence of an exception.
        Me.Invoke("DeleteOrdineRivCollab", New Object() {pw, ordineID})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DeleteOrdineRivCollabAsync(ByVal pw As String, ByVal ordineID As Integer)
        ' Forwards with no user state, like the other single-state overloads.
        Me.DeleteOrdineRivCollabAsync(pw, ordineID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DeleteOrdineRivCollabAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
        ' Binds the completion handler once for this void operation.
        If (Me.DeleteOrdineRivCollabOperationCompleted Is Nothing) Then
            Me.DeleteOrdineRivCollabOperationCompleted = AddressOf Me.OnDeleteOrdineRivCollabOperationCompleted
        End If
        ' Fire-and-report: the call returns at once and any fault appears later in the event's
        ' Error.
        Me.InvokeAsync("DeleteOrdineRivCollab", New Object() {pw, ordineID}, Me.DeleteOrdineRivCollabOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteOrdineRivCollabOperationCompleted(ByVal arg As Object)
        ' Checks for subscribers before raising.
        If (Not (Me.DeleteOrdineRivCollabCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Because the operation returns nothing, the plain AsyncCompletedEventArgs is used and
            ' invokeArgs.Results is not passed on; subscribers get only the error, the
            ' cancellation flag and the state.
            RaiseEvent DeleteOrdineRivCollabCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddPartecipanteFormazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddPartecipanteFormazione(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer) As Integer
        ' The training id comes before the participant id; the delete and membership checks below
        ' use the same order.
        Dim results() As Object = Me.Invoke("AddPartecipanteFormazione", New Object() {pw, idFormazione, idPartecipante})
        ' Returns the integer reply as sent by the service.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddPartecipanteFormazioneAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer)
        Me.AddPartecipanteFormazioneAsync(pw, idFormazione, idPartecipante, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddPartecipanteFormazioneAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer, ByVal userState As Object)
        ' Delegate created lazily and reused for later calls of this operation.
        If (Me.AddPartecipanteFormazioneOperationCompleted Is Nothing) Then
            Me.AddPartecipanteFormazioneOperationCompleted = AddressOf Me.OnAddPartecipanteFormazioneOperationCompleted
        End If
        ' Argument order pw, idFormazione, idPartecipante must stay aligned with the synchronous
        ' signature and the wrapped request.
        Me.InvokeAsync("AddPartecipanteFormazione", New Object() {pw, idFormazione, idPartecipante}, Me.AddPartecipanteFormazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddPartecipanteFormazioneOperationCompleted(ByVal arg As Object)
        ' Skips the raise when the event has no handlers.
        If (Not (Me.AddPartecipanteFormazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Publishes the Integer reply through this operation's typed event arguments.
            RaiseEvent AddPartecipanteFormazioneCompleted(Me, New AddPartecipanteFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeletePartecipanteFormazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeletePartecipanteFormazione(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer) As Integer
        ' Same argument layout as AddPartecipanteFormazione, so the two calls differ only in the
        ' operation name that is sent.
        Dim results() As Object = Me.Invoke("DeletePartecipanteFormazione", New Object() {pw, idFormazione, idPartecipante})
        ' Unboxes the integer reply from the first result slot.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub DeletePartecipanteFormazioneAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer)
        Me.DeletePartecipanteFormazioneAsync(pw, idFormazione, idPartecipante, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DeletePartecipanteFormazioneAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer, ByVal userState As Object)
        ' One delegate per proxy for this operation, created on the first async call.
        If (Me.DeletePartecipanteFormazioneOperationCompleted Is Nothing) Then
            Me.DeletePartecipanteFormazioneOperationCompleted = AddressOf Me.OnDeletePartecipanteFormazioneOperationCompleted
        End If
        ' Starts the asynchronous request with the same three values as the synchronous path.
        Me.InvokeAsync("DeletePartecipanteFormazione", New Object() {pw, idFormazione, idPartecipante}, Me.DeletePartecipanteFormazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeletePartecipanteFormazioneOperationCompleted(ByVal arg As Object)
        ' Guards against building arguments for an event without subscribers.
        If (Not (Me.DeletePartecipanteFormazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the Integer reply to subscribers along with any error.
            RaiseEvent DeletePartecipanteFormazioneCompleted(Me, New DeletePartecipanteFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsIscrittoFormazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsIscrittoFormazione(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer) As Boolean
        ' Sends the same training and participant pair as the add and delete calls, but reads the
        ' reply as a Boolean.
        Dim results() As Object = Me.Invoke("IsIscrittoFormazione", New Object() {pw, idFormazione, idPartecipante})
        ' Under Visual Basic conversion rules, a Nothing slot would become False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub IsIscrittoFormazioneAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer)
        Me.IsIscrittoFormazioneAsync(pw, idFormazione, idPartecipante, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IsIscrittoFormazioneAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer, ByVal userState As Object)
        ' Creates this operation's completion delegate on first use.
        If (Me.IsIscrittoFormazioneOperationCompleted Is Nothing) Then
            Me.IsIscrittoFormazioneOperationCompleted = AddressOf Me.OnIsIscrittoFormazioneOperationCompleted
        End If
        ' Asynchronous form of the membership check, with an unchanged argument order.
        Me.InvokeAsync("IsIscrittoFormazione", New Object() {pw, idFormazione, idPartecipante}, Me.IsIscrittoFormazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnIsIscrittoFormazioneOperationCompleted(ByVal arg As Object)
        ' Avoids work when no handler is attached.
        If (Not (Me.IsIscrittoFormazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Exposes the Boolean reply through typed event arguments.
            RaiseEvent IsIscrittoFormazioneCompleted(Me, New IsIscrittoFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/FormazionePostiRimanenti", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FormazionePostiRimanenti(ByVal pw As String, ByVal idFormazione As Integer) As Integer
        ' Asks with the training id only; the reply is read as an integer count.
        Dim results() As Object = Me.Invoke("FormazionePostiRimanenti", New Object() {pw, idFormazione})
        ' Unboxes the integer; for example, a reply of 0 comes back as 0 and is not treated as an
        ' error.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub FormazionePostiRimanentiAsync(ByVal pw As String, ByVal idFormazione As Integer)
        Me.FormazionePostiRimanentiAsync(pw, idFormazione, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub FormazionePostiRimanentiAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal userState As Object)
        ' Lazily creates the delegate for remaining-places completions.
        If (Me.FormazionePostiRimanentiOperationCompleted Is Nothing) Then
            Me.FormazionePostiRimanentiOperationCompleted = AddressOf Me.OnFormazionePostiRimanentiOperationCompleted
        End If
        ' Background request; the result reaches FormazionePostiRimanentiCompleted.
        Me.InvokeAsync("FormazionePostiRimanenti", New Object() {pw, idFormazione}, Me.FormazionePostiRimanentiOperationCompleted, userState)
    End Sub
    
    Private Sub OnFormazionePostiRimanentiOperationCompleted(ByVal arg As Object)
        ' Skips raising when the event has no subscribers.
        If (Not (Me.FormazionePostiRimanentiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the Integer reply for subscribers.
            RaiseEvent FormazionePostiRimanentiCompleted(Me, New FormazionePostiRimanentiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetPartecipantiFormazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPartecipantiFormazione(ByVal pw As String, ByVal idCorso As Integer) As System.Data.DataTable
        ' The reply element carries a serialized DataTable, including its schema and rows, which
        ' the SOAP serializer rebuilds on the client.
        Dim results() As Object = Me.Invoke("GetPartecipantiFormazione", New Object() {pw, idCorso})
        ' A reference cast, so a Nothing slot passes through as Nothing instead of throwing;
        ' callers should check it before reading any rows.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetPartecipantiFormazioneAsync(ByVal pw As String, ByVal idCorso As Integer)
        Me.GetPartecipantiFormazioneAsync(pw, idCorso, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetPartecipantiFormazioneAsync(ByVal pw As String, ByVal idCorso As Integer, ByVal userState As Object)
        ' Creates the delegate once for this operation.
        If (Me.GetPartecipantiFormazioneOperationCompleted Is Nothing) Then
            Me.GetPartecipantiFormazioneOperationCompleted = AddressOf Me.OnGetPartecipantiFormazioneOperationCompleted
        End If
        ' Sends pw and idCorso; the DataTable arrives later through the completion event.
        Me.InvokeAsync("GetPartecipantiFormazione", New Object() {pw, idCorso}, Me.GetPartecipantiFormazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetPartecipantiFormazioneOperationCompleted(ByVal arg As Object)
        ' Checks for subscribers before doing any work.
        If (Not (Me.GetPartecipantiFormazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers receive the rebuilt DataTable through the typed event arguments.
            RaiseEvent GetPartecipantiFormazioneCompleted(Me, New GetPartecipantiFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddFormazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddFormazione(ByVal pw As String, ByVal nome As String, ByVal descrizione As String, ByVal Data As Date, ByVal partecipanti As Integer) As Integer
        ' Five values go in this order: pw, nome, descrizione, Data, partecipanti. The parameter
        ' named Data hides the Data namespace name inside this method.
        Dim results() As Object = Me.Invoke("AddFormazione", New Object() {pw, nome, descrizione, Data, partecipanti})
        ' Returns the integer from the reply's first element.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddFormazioneAsync(ByVal pw As String, ByVal nome As String, ByVal descrizione As String, ByVal Data As Date, ByVal partecipanti As Integer)
        Me.AddFormazioneAsync(pw, nome, descrizione, Data, partecipanti, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddFormazioneAsync(ByVal pw As String, ByVal nome As String, ByVal descrizione As String, ByVal Data As Date, ByVal partecipanti As Integer, ByVal userState As Object)
        ' Lazily binds the completion handler for AddFormazione.
        If (Me.AddFormazioneOperationCompleted Is Nothing) Then
            Me.AddFormazioneOperationCompleted = AddressOf Me.OnAddFormazioneOperationCompleted
        End If
        ' The asynchronous request carries the same five values in the same order as the
        ' synchronous path.
        Me.InvokeAsync("AddFormazione", New Object() {pw, nome, descrizione, Data, partecipanti}, Me.AddFormazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddFormazioneOperationCompleted(ByVal arg As Object)
        ' Avoids allocating arguments when there are no handlers.
        If (Not (Me.AddFormazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards the Integer reply to subscribers.
            RaiseEvent AddFormazioneCompleted(Me, New AddFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateFormazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateFormazione(ByVal pw As String, ByVal ID As Integer, ByVal nome As String, ByVal descrizione As String, ByVal Data As Date, ByVal partecipanti As Integer)
        ' ID is placed second, right after pw, unlike AddFormazione where no id is sent. No value
        ' is returned, so the result array is ignored.
        Me.Invoke("UpdateFormazione", New Object() {pw, ID, nome, descrizione, Data, partecipanti})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateFormazioneAsync(ByVal pw As String, ByVal ID As Integer, ByVal nome As String, ByVal descrizione As String, ByVal Data As Date, ByVal partecipanti As Integer)
        ' Forwards all six values with no user state.
        Me.UpdateFormazioneAsync(pw, ID, nome, descrizione, Data, partecipanti, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateFormazioneAsync(ByVal pw As String, ByVal ID As Integer, ByVal nome As String, ByVal descrizione As String, ByVal Data As Date, ByVal partecipanti As Integer, ByVal userState As Object)
        ' Creates the delegate once for this void operation.
        If (Me.UpdateFormazioneOperationCompleted Is Nothing) Then
            Me.UpdateFormazioneOperationCompleted = AddressOf Me.OnUpdateFormazioneOperationCompleted
        End If
        ' The six-value array must follow the same order as the synchronous call, with ID second.
        Me.InvokeAsync("UpdateFormazione", New Object() {pw, ID, nome, descrizione, Data, partecipanti}, Me.UpdateFormazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateFormazioneOperationCompleted(ByVal arg As Object)
        ' Raises only when handlers exist.
        If (Not (Me.UpdateFormazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A void operation, so only the error, the cancellation flag and the state are
            ' reported, through the plain AsyncCompletedEventArgs.
            RaiseEvent UpdateFormazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetClienteOperatore", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function SetClienteOperatore(ByVal pw As String, ByVal idOperatore As Integer, ByVal idCliente As Integer) As Integer
        ' The operator id is sent before the client id; IsClienteOperatore uses the same order.
        Dim results() As Object = Me.Invoke("SetClienteOperatore", New Object() {pw, idOperatore, idCliente})
        ' Unboxes the integer reply.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub SetClienteOperatoreAsync(ByVal pw As String, ByVal idOperatore As Integer, ByVal idCliente As Integer)
        Me.SetClienteOperatoreAsync(pw, idOperatore, idCliente, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SetClienteOperatoreAsync(ByVal pw As String, ByVal idOperatore As Integer, ByVal idCliente As Integer, ByVal userState As Object)
        ' Lazily creates the completion delegate for SetClienteOperatore.
        If (Me.SetClienteOperatoreOperationCompleted Is Nothing) Then
            Me.SetClienteOperatoreOperationCompleted = AddressOf Me.OnSetClienteOperatoreOperationCompleted
        End If
        ' Starts the call without blocking; the reply reaches SetClienteOperatoreCompleted.
        Me.InvokeAsync("SetClienteOperatore", New Object() {pw, idOperatore, idCliente}, Me.SetClienteOperatoreOperationCompleted, userState)
    End Sub
    
    Private Sub OnSetClienteOperatoreOperationCompleted(ByVal arg As Object)
        ' Skips building arguments when there are no subscribers.
        If (Not (Me.SetClienteOperatoreCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands the Integer reply to subscribers.
            RaiseEvent SetClienteOperatoreCompleted(Me, New SetClienteOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsClienteOperatore", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsClienteOperatore(ByVal pw As String, ByVal idOperatore As Integer, ByVal idCliente As Integer) As Boolean
        ' Same argument order as SetClienteOperatore, with the reply read as a Boolean flag.
        Dim results() As Object = Me.Invoke("IsClienteOperatore", New Object() {pw, idOperatore, idCliente})
        ' Under Visual Basic conversion rules, a Nothing slot would become False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub IsClienteOperatoreAsync(ByVal pw As String, ByVal idOperatore As Integer, ByVal idCliente As Integer)
        ' Forwards to the four-argument overload with Nothing as the state, like the other
        ' convenience overloads.
        Me.IsClienteOperatoreAsync(pw, idOperatore, idCliente, Nothing)
    End Sub
    
End Class
