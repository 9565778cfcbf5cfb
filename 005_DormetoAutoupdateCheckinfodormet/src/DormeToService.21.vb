' Calls remote SOAP operations over HTTP, offering each one in a blocking form and an event-based
' asynchronous form. Each blocking method packs its arguments into an object array in signature
' order, calls Invoke and casts the first element of the returned array to its declared type. Each
' short async overload forwards Nothing as the user state to the full overload. The full overload
' stores a completion delegate in a per-operation field once, then starts InvokeAsync. When the
' call finishes, the matching private handler wraps the outcome and raises that operation's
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
    ''' The first string is the SOAP action. Wrapped style puts the arguments inside one element
    ''' named after the operation, in the request namespace. Literal use means the message body
    ''' follows the schema directly, with no SOAP encoding.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateChangeLogDetail", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateChangeLogDetail(ByVal pw As String, ByVal changeLogDetailID As Integer, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
        ' Invoke finds the proxy method by the name given, so the string must match this method's
        ' name. The array must also list the arguments in the same order as the parameters. It
        ' returns nothing useful here, because the operation has no return value.
        Me.Invoke("UpdateChangeLogDetail", New Object() {pw, changeLogDetailID, descrIT, descrEN, descrES, descrFR, descrRO})
    End Sub
    
    ''' <summary>
    ''' Passes Nothing as the user state. The completion event then carries Nothing in its
    ''' UserState, so callers that start several calls at once cannot tell them apart through this
    ''' overload.
    ''' </summary>
    Public Overloads Sub UpdateChangeLogDetailAsync(ByVal pw As String, ByVal changeLogDetailID As Integer, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
        Me.UpdateChangeLogDetailAsync(pw, changeLogDetailID, descrIT, descrEN, descrES, descrFR, descrRO, Nothing)
    End Sub
    
    ''' <summary>
    ''' The user state is passed to InvokeAsync and handed back unchanged in the completion event.
    ''' This lets a caller match each result to the request that started it.
    ''' </summary>
    Public Overloads Sub UpdateChangeLogDetailAsync(ByVal pw As String, ByVal changeLogDetailID As Integer, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String, ByVal userState As Object)
        ' The delegate is created only on the first async call and reused after that. Every later
        ' call on this instance shares the same callback field.
        If (Me.UpdateChangeLogDetailOperationCompleted Is Nothing) Then
            Me.UpdateChangeLogDetailOperationCompleted = AddressOf Me.OnUpdateChangeLogDetailOperationCompleted
        End If
        ' Returns at once without blocking. Failures and cancellation do not surface as exceptions
        ' here; they arrive later in the completion arguments.
        Me.InvokeAsync("UpdateChangeLogDetail", New Object() {pw, changeLogDetailID, descrIT, descrEN, descrES, descrFR, descrRO}, Me.UpdateChangeLogDetailOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateChangeLogDetailOperationCompleted(ByVal arg As Object)
        ' Tests the event's backing field, so nothing is built or raised when no handler is
        ' attached. The result of a call made with no subscriber is dropped.
        If (Not (Me.UpdateChangeLogDetailCompletedEvent) Is Nothing) Then
            ' The framework hands the callback an InvokeCompletedEventArgs typed as Object. The
            ' cast restores access to Error, Cancelled and UserState.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The operation returns nothing, so plain AsyncCompletedEventArgs is enough. A handler
            ' should check Error before assuming the update succeeded.
            RaiseEvent UpdateChangeLogDetailCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same binding shape as the other operations. Only the action name and the operation element
    ''' change.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteChangeLogDetail", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteChangeLogDetail(ByVal pw As String, ByVal changeLogDetailID As Integer) As Integer
        ' Blocks until the response arrives or the request fails. A SOAP fault from the server is
        ' thrown here as an exception rather than returned.
        Dim results() As Object = Me.Invoke("DeleteChangeLogDetail", New Object() {pw, changeLogDetailID})
        ' The return value sits in element 0. With Option Strict Off the cast is checked at run
        ' time, and a Nothing element would convert to 0, since that is how VB converts Nothing to
        ' Integer.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Convenience form with no user state. It behaves the same as the three-argument overload.
    ''' </summary>
    Public Overloads Sub DeleteChangeLogDetailAsync(ByVal pw As String, ByVal changeLogDetailID As Integer)
        Me.DeleteChangeLogDetailAsync(pw, changeLogDetailID, Nothing)
    End Sub
    
    Public Overloads Sub DeleteChangeLogDetailAsync(ByVal pw As String, ByVal changeLogDetailID As Integer, ByVal userState As Object)
        ' Same lazy setup: the delegate pointing at the Delete completion handler is stored on
        ' first use and kept for the life of the instance.
        If (Me.DeleteChangeLogDetailOperationCompleted Is Nothing) Then
            Me.DeleteChangeLogDetailOperationCompleted = AddressOf Me.OnDeleteChangeLogDetailOperationCompleted
        End If
        ' The arguments must stay in the same order as in the blocking DeleteChangeLogDetail,
        ' because both map to the same operation.
        Me.InvokeAsync("DeleteChangeLogDetail", New Object() {pw, changeLogDetailID}, Me.DeleteChangeLogDetailOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the async request finishes. It is called through the synchronization context
    ''' captured when InvokeAsync started, so on a UI thread the handler runs on that thread.
    ''' </summary>
    Private Sub OnDeleteChangeLogDetailOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteChangeLogDetailCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Unlike the void operations, the whole Results array is passed on. The typed argument
            ' class can then expose the Integer returned by the server.
            RaiseEvent DeleteChangeLogDetailCompleted(Me, New DeleteChangeLogDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Void operation taking pw and liv. No value comes back; success is shown only by the absence
    ''' of an exception.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetKey", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub SetKey(ByVal pw As String, ByVal liv As Integer)
        ' The result array is discarded, because the operation defines no return value.
        Me.Invoke("SetKey", New Object() {pw, liv})
    End Sub
    
    Public Overloads Sub SetKeyAsync(ByVal pw As String, ByVal liv As Integer)
        Me.SetKeyAsync(pw, liv, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same shape as the other async overloads: set up the callback once, then start the call with
    ''' the caller's state.
    ''' </summary>
    Public Overloads Sub SetKeyAsync(ByVal pw As String, ByVal liv As Integer, ByVal userState As Object)
        If (Me.SetKeyOperationCompleted Is Nothing) Then
            Me.SetKeyOperationCompleted = AddressOf Me.OnSetKeyOperationCompleted
        End If
        ' Arguments are pw then liv, matching the blocking SetKey.
        Me.InvokeAsync("SetKey", New Object() {pw, liv}, Me.SetKeyOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Called on completion of SetKey.
    ''' </summary>
    Private Sub OnSetKeyOperationCompleted(ByVal arg As Object)
        If (Not (Me.SetKeyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' There is no payload, so only the error, cancellation flag and user state reach
            ' subscribers.
            RaiseEvent SetKeyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The response body is deserialized into a KeyPair through the XML serializer before the cast.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetKey", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetKey(ByVal pw As String, ByVal liv As Integer, ByVal tipo As Integer) As KeyPair
        ' Three arguments are sent in signature order: pw, liv, tipo. Swapping liv and tipo would
        ' compile but send the wrong values, since both are Integer.
        Dim results() As Object = Me.Invoke("GetKey", New Object() {pw, liv, tipo})
        ' If the response holds no element for the result, element 0 is Nothing and the method
        ' returns Nothing rather than throwing.
        Return CType(results(0),KeyPair)
    End Function
    
    Public Overloads Sub GetKeyAsync(ByVal pw As String, ByVal liv As Integer, ByVal tipo As Integer)
        Me.GetKeyAsync(pw, liv, tipo, Nothing)
    End Sub
    
    ''' <summary>
    ''' Four-argument form. The user state is only echoed back and never sent to the server.
    ''' </summary>
    Public Overloads Sub GetKeyAsync(ByVal pw As String, ByVal liv As Integer, ByVal tipo As Integer, ByVal userState As Object)
        If (Me.GetKeyOperationCompleted Is Nothing) Then
            Me.GetKeyOperationCompleted = AddressOf Me.OnGetKeyOperationCompleted
        End If
        ' Argument order must match the blocking GetKey: pw, liv, tipo.
        Me.InvokeAsync("GetKey", New Object() {pw, liv, tipo}, Me.GetKeyOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion path for GetKey.
    ''' </summary>
    Private Sub OnGetKeyOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetKeyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is forwarded so the typed argument class can expose the deserialized
            ' KeyPair.
            RaiseEvent GetKeyCompleted(Me, New GetKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes only pw and returns a KeyPair. It maps to its own action, separate from GetKey.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetKey3", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetKey3(ByVal pw As String) As KeyPair
        Dim results() As Object = Me.Invoke("GetKey3", New Object() {pw})
        ' Same run-time cast as GetKey.
        Return CType(results(0),KeyPair)
    End Function
    
    Public Overloads Sub GetKey3Async(ByVal pw As String)
        Me.GetKey3Async(pw, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily creates the callback delegate for GetKey3 on first use, then starts the call.
    ''' </summary>
    Public Overloads Sub GetKey3Async(ByVal pw As String, ByVal userState As Object)
        If (Me.GetKey3OperationCompleted Is Nothing) Then
            Me.GetKey3OperationCompleted = AddressOf Me.OnGetKey3OperationCompleted
        End If
        ' Single-element argument array holding pw.
        Me.InvokeAsync("GetKey3", New Object() {pw}, Me.GetKey3OperationCompleted, userState)
    End Sub
    
    Private Sub OnGetKey3OperationCompleted(ByVal arg As Object)
        If (Not (Me.GetKey3CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the GetKey3 event arguments from the raw completion data, including Results.
            RaiseEvent GetKey3Completed(Me, New GetKey3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a String produced by the server for the given idCliente.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SendPassport", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function SendPassport(ByVal pw As String, ByVal idCliente As Integer) As String
        Dim results() As Object = Me.Invoke("SendPassport", New Object() {pw, idCliente})
        ' A Nothing element gives a Nothing string, so callers should check before using the
        ' value.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub SendPassportAsync(ByVal pw As String, ByVal idCliente As Integer)
        Me.SendPassportAsync(pw, idCliente, Nothing)
    End Sub
    
    ''' <summary>
    ''' Async form of SendPassport, with the usual one-time delegate setup.
    ''' </summary>
    Public Overloads Sub SendPassportAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
        If (Me.SendPassportOperationCompleted Is Nothing) Then
            Me.SendPassportOperationCompleted = AddressOf Me.OnSendPassportOperationCompleted
        End If
        Me.InvokeAsync("SendPassport", New Object() {pw, idCliente}, Me.SendPassportOperationCompleted, userState)
    End Sub
    
    Private Sub OnSendPassportOperationCompleted(ByVal arg As Object)
        If (Not (Me.SendPassportCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results carries the returned String into the typed event arguments.
            RaiseEvent SendPassportCompleted(Me, New SendPassportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same shape as SendPassport: pw and idCliente in, String out, under its own action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreaActivationSetup", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CreaActivationSetup(ByVal pw As String, ByVal idCliente As Integer) As String
        Dim results() As Object = Me.Invoke("CreaActivationSetup", New Object() {pw, idCliente})
        ' Cast of element 0 to String, with Nothing passing through unchanged.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub CreaActivationSetupAsync(ByVal pw As String, ByVal idCliente As Integer)
        Me.CreaActivationSetupAsync(pw, idCliente, Nothing)
    End Sub
    
    Public Overloads Sub CreaActivationSetupAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
        If (Me.CreaActivationSetupOperationCompleted Is Nothing) Then
            Me.CreaActivationSetupOperationCompleted = AddressOf Me.OnCreaActivationSetupOperationCompleted
        End If
        ' Arguments are pw and idCliente, in the same order as the blocking call.
        Me.InvokeAsync("CreaActivationSetup", New Object() {pw, idCliente}, Me.CreaActivationSetupOperationCompleted, userState)
    End Sub
    
    Private Sub OnCreaActivationSetupOperationCompleted(ByVal arg As Object)
        If (Not (Me.CreaActivationSetupCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised only when a handler is attached. The returned String is reached through the
            ' typed arguments.
            RaiseEvent CreaActivationSetupCompleted(Me, New CreaActivationSetupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a String for idCliente. Whatever the server sends is returned unchanged.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetActivationPath", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetActivationPath(ByVal pw As String, ByVal idCliente As Integer) As String
        Dim results() As Object = Me.Invoke("GetActivationPath", New Object() {pw, idCliente})
        ' Element 0 is cast to String.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub GetActivationPathAsync(ByVal pw As String, ByVal idCliente As Integer)
        Me.GetActivationPathAsync(pw, idCliente, Nothing)
    End Sub
    
    Public Overloads Sub GetActivationPathAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
        If (Me.GetActivationPathOperationCompleted Is Nothing) Then
            Me.GetActivationPathOperationCompleted = AddressOf Me.OnGetActivationPathOperationCompleted
        End If
        Me.InvokeAsync("GetActivationPath", New Object() {pw, idCliente}, Me.GetActivationPathOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetActivationPathOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetActivationPathCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetActivationPathCompleted(Me, New GetActivationPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sibling of GetActivationPath under its own action. It has the same parameters and return
    ''' type.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetRelativeActivationPath", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetRelativeActivationPath(ByVal pw As String, ByVal idCliente As Integer) As String
        Dim results() As Object = Me.Invoke("GetRelativeActivationPath", New Object() {pw, idCliente})
        ' Same run-time String cast as the other String-returning operations.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub GetRelativeActivationPathAsync(ByVal pw As String, ByVal idCliente As Integer)
        Me.GetRelativeActivationPathAsync(pw, idCliente, Nothing)
    End Sub
    
    Public Overloads Sub GetRelativeActivationPathAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
        If (Me.GetRelativeActivationPathOperationCompleted Is Nothing) Then
            Me.GetRelativeActivationPathOperationCompleted = AddressOf Me.OnGetRelativeActivationPathOperationCompleted
        End If
        ' Starts the call with the shared completion delegate stored in the field for this
        ' operation.
        Me.InvokeAsync("GetRelativeActivationPath", New Object() {pw, idCliente}, Me.GetRelativeActivationPathOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetRelativeActivationPathOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetRelativeActivationPathCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards Results so subscribers can read the returned String.
            RaiseEvent GetRelativeActivationPathCompleted(Me, New GetRelativeActivationPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Void operation that takes pw and idCliente.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AssemblaGsSentry", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub AssemblaGsSentry(ByVal pw As String, ByVal idCliente As Integer)
        ' The result array is ignored. Only an exception signals failure.
        Me.Invoke("AssemblaGsSentry", New Object() {pw, idCliente})
    End Sub
    
    Public Overloads Sub AssemblaGsSentryAsync(ByVal pw As String, ByVal idCliente As Integer)
        Me.AssemblaGsSentryAsync(pw, idCliente, Nothing)
    End Sub
    
    Public Overloads Sub AssemblaGsSentryAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
        If (Me.AssemblaGsSentryOperationCompleted Is Nothing) Then
            Me.AssemblaGsSentryOperationCompleted = AddressOf Me.OnAssemblaGsSentryOperationCompleted
        End If
        ' Void async call. Completion is reported with no result value.
        Me.InvokeAsync("AssemblaGsSentry", New Object() {pw, idCliente}, Me.AssemblaGsSentryOperationCompleted, userState)
    End Sub
    
    Private Sub OnAssemblaGsSentryOperationCompleted(ByVal arg As Object)
        If (Not (Me.AssemblaGsSentryCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Plain AsyncCompletedEventArgs, because there is no return value to carry.
            RaiseEvent AssemblaGsSentryCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Void operation whose only argument is pw.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/RemoveAllSetupActivation", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub RemoveAllSetupActivation(ByVal pw As String)
        ' Single-argument call. The response carries no value.
        Me.Invoke("RemoveAllSetupActivation", New Object() {pw})
    End Sub
    
    Public Overloads Sub RemoveAllSetupActivationAsync(ByVal pw As String)
        Me.RemoveAllSetupActivationAsync(pw, Nothing)
    End Sub
    
    Public Overloads Sub RemoveAllSetupActivationAsync(ByVal pw As String, ByVal userState As Object)
        If (Me.RemoveAllSetupActivationOperationCompleted Is Nothing) Then
            Me.RemoveAllSetupActivationOperationCompleted = AddressOf Me.OnRemoveAllSetupActivationOperationCompleted
        End If
        ' One-element argument array, with the completion delegate set up just above on first use.
        Me.InvokeAsync("RemoveAllSetupActivation", New Object() {pw}, Me.RemoveAllSetupActivationOperationCompleted, userState)
    End Sub
    
    Private Sub OnRemoveAllSetupActivationOperationCompleted(ByVal arg As Object)
        If (Not (Me.RemoveAllSetupActivationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Only the error, cancellation flag and user state reach subscribers.
            RaiseEvent RemoveAllSetupActivationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a Boolean for the given clienteID.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasHardwareKey", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function HasHardwareKey(ByVal pw As String, ByVal clienteID As Integer) As Boolean
        Dim results() As Object = Me.Invoke("HasHardwareKey", New Object() {pw, clienteID})
        ' The cast is checked at run time. A Nothing element would convert to False, so a missing
        ' value would look like a "no" answer.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub HasHardwareKeyAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.HasHardwareKeyAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub HasHardwareKeyAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        ' One-time creation of the HasHardwareKey callback delegate, then the same pattern as the
        ' other operations.
        If (Me.HasHardwareKeyOperationCompleted Is Nothing) Then
            Me.HasHardwareKeyOperationCompleted = AddressOf Me.OnHasHardwareKeyOperationCompleted
        End If
        Me.InvokeAsync("HasHardwareKey", New Object() {pw, clienteID}, Me.HasHardwareKeyOperationCompleted, userState)
    End Sub
    
    Private Sub OnHasHardwareKeyOperationCompleted(ByVal arg As Object)
        If (Not (Me.HasHardwareKeyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is forwarded so subscribers can read the Boolean.
            RaiseEvent HasHardwareKeyCompleted(Me, New HasHardwareKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Like HasHardwareKey but with the extra netKey flag, sent under its own action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasHardwareKeyType", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function HasHardwareKeyType(ByVal pw As String, ByVal clienteID As Integer, ByVal netKey As Boolean) As Boolean
        ' Order matters: pw, clienteID, then netKey, matching the parameter list.
        Dim results() As Object = Me.Invoke("HasHardwareKeyType", New Object() {pw, clienteID, netKey})
        ' Same Boolean cast as HasHardwareKey. Nothing would convert to False.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub HasHardwareKeyTypeAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal netKey As Boolean)
        Me.HasHardwareKeyTypeAsync(pw, clienteID, netKey, Nothing)
    End Sub
    
    Public Overloads Sub HasHardwareKeyTypeAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal netKey As Boolean, ByVal userState As Object)
        If (Me.HasHardwareKeyTypeOperationCompleted Is Nothing) Then
            Me.HasHardwareKeyTypeOperationCompleted = AddressOf Me.OnHasHardwareKeyTypeOperationCompleted
        End If
        ' The netKey flag goes third, as in the blocking call.
        Me.InvokeAsync("HasHardwareKeyType", New Object() {pw, clienteID, netKey}, Me.HasHardwareKeyTypeOperationCompleted, userState)
    End Sub
    
    Private Sub OnHasHardwareKeyTypeOperationCompleted(ByVal arg As Object)
        If (Not (Me.HasHardwareKeyTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps Results in the HasHardwareKeyType arguments.
            RaiseEvent HasHardwareKeyTypeCompleted(Me, New HasHardwareKeyTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns an Integer array deserialized from the response for the given clienteID.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetListaSoftwareHardKey", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListaSoftwareHardKey(ByVal pw As String, ByVal clienteID As Integer) As Integer()
        Dim results() As Object = Me.Invoke("GetListaSoftwareHardKey", New Object() {pw, clienteID})
        ' The cast needs element 0 to be an Integer array or Nothing. Anything else fails at run
        ' time with an invalid cast.
        Return CType(results(0),Integer())
    End Function
    
    Public Overloads Sub GetListaSoftwareHardKeyAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.GetListaSoftwareHardKeyAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub GetListaSoftwareHardKeyAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        ' Sets up the callback once, then starts the list request.
        If (Me.GetListaSoftwareHardKeyOperationCompleted Is Nothing) Then
            Me.GetListaSoftwareHardKeyOperationCompleted = AddressOf Me.OnGetListaSoftwareHardKeyOperationCompleted
        End If
        Me.InvokeAsync("GetListaSoftwareHardKey", New Object() {pw, clienteID}, Me.GetListaSoftwareHardKeyOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetListaSoftwareHardKeyOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListaSoftwareHardKeyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is forwarded so the typed arguments can expose the Integer array.
            RaiseEvent GetListaSoftwareHardKeyCompleted(Me, New GetListaSoftwareHardKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The attribute on the return type marks the array's items as non-nullable elements. Each
    ''' entry maps to an SwDataLicense.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ElencoSoftwareAcquistati", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ElencoSoftwareAcquistati(ByVal pw As String, ByVal clienteID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> SwDataLicense()
        Dim results() As Object = Me.Invoke("ElencoSoftwareAcquistati", New Object() {pw, clienteID})
        ' Element 0 is the deserialized SwDataLicense array and is returned as is.
        Return CType(results(0),SwDataLicense())
    End Function
    
    Public Overloads Sub ElencoSoftwareAcquistatiAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.ElencoSoftwareAcquistatiAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub ElencoSoftwareAcquistatiAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.ElencoSoftwareAcquistatiOperationCompleted Is Nothing) Then
            Me.ElencoSoftwareAcquistatiOperationCompleted = AddressOf Me.OnElencoSoftwareAcquistatiOperationCompleted
        End If
        ' Async form with the shared one-time delegate setup.
        Me.InvokeAsync("ElencoSoftwareAcquistati", New Object() {pw, clienteID}, Me.ElencoSoftwareAcquistatiOperationCompleted, userState)
    End Sub
    
    Private Sub OnElencoSoftwareAcquistatiOperationCompleted(ByVal arg As Object)
        If (Not (Me.ElencoSoftwareAcquistatiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes Results into the typed arguments, which give access to the SwDataLicense
            ' array.
            RaiseEvent ElencoSoftwareAcquistatiCompleted(Me, New ElencoSoftwareAcquistatiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same return shape and item rule as ElencoSoftwareAcquistati, under a separate action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ElencoModuliAcquistati", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ElencoModuliAcquistati(ByVal pw As String, ByVal clienteID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> SwDataLicense()
        Dim results() As Object = Me.Invoke("ElencoModuliAcquistati", New Object() {pw, clienteID})
        ' The run-time cast to an SwDataLicense array mirrors the sibling operation.
        Return CType(results(0),SwDataLicense())
    End Function
    
    Public Overloads Sub ElencoModuliAcquistatiAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.ElencoModuliAcquistatiAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub ElencoModuliAcquistatiAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.ElencoModuliAcquistatiOperationCompleted Is Nothing) Then
            Me.ElencoModuliAcquistatiOperationCompleted = AddressOf Me.OnElencoModuliAcquistatiOperationCompleted
        End If
        ' Arguments are pw then clienteID, as in the blocking call.
        Me.InvokeAsync("ElencoModuliAcquistati", New Object() {pw, clienteID}, Me.ElencoModuliAcquistatiOperationCompleted, userState)
    End Sub
    
    Private Sub OnElencoModuliAcquistatiOperationCompleted(ByVal arg As Object)
        If (Not (Me.ElencoModuliAcquistatiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Typed completion arguments built from Results, Error, Cancelled and UserState.
            RaiseEvent ElencoModuliAcquistatiCompleted(Me, New ElencoModuliAcquistatiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a DataTable rebuilt by the XML serializer from the response.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetTabellaModuliAcquistati", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetTabellaModuliAcquistati(ByVal pw As String, ByVal clienteID As Integer) As System.Data.DataTable
        Dim results() As Object = Me.Invoke("GetTabellaModuliAcquistati", New Object() {pw, clienteID})
        ' Element 0 is cast to DataTable. A Nothing element returns Nothing.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as the user state to the full overload.
    ''' </summary>
    Public Overloads Sub GetTabellaModuliAcquistatiAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.GetTabellaModuliAcquistatiAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub GetTabellaModuliAcquistatiAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        ' The delegate stored here points at OnGetTabellaModuliAcquistatiOperationCompleted. It is
        ' created on the first async call only.
        If (Me.GetTabellaModuliAcquistatiOperationCompleted Is Nothing) Then
            Me.GetTabellaModuliAcquistatiOperationCompleted = AddressOf Me.OnGetTabellaModuliAcquistatiOperationCompleted
        End If
        ' Starts the request and returns at once. The table arrives only through the completion
        ' callback.
        Me.InvokeAsync("GetTabellaModuliAcquistati", New Object() {pw, clienteID}, Me.GetTabellaModuliAcquistatiOperationCompleted, userState)
    End Sub
    
End Class
