Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class DormeToService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion callback for the GetListaOrdini asynchronous call. InvokeAsync passes it the
    ''' framework's completion args as a plain Object.
    ''' </summary>
    Private Sub OnGetListaOrdiniOperationCompleted(ByVal arg As Object)
        ' GetListaOrdiniCompletedEvent is the hidden delegate field that Visual Basic creates
        ' behind the GetListaOrdiniCompleted event. If no handler is attached, it is Nothing and
        ' the outcome, including any error, is dropped without notice.
        If (Not (Me.GetListaOrdiniCompletedEvent) Is Nothing) Then
            ' The cast cannot fail here, because the framework always calls this callback with an
            ' InvokeCompletedEventArgs.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed on unchanged, so a handler must
            ' check Error and Cancelled before it reads any result.
            RaiseEvent GetListaOrdiniCompleted(Me, New GetListaOrdiniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetListaOrdiniOperatori", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListaOrdiniOperatori(ByVal pw As String, ByVal tipo As TipoListaOrdini, ByVal quantità As Integer, ByVal idOperatore As Integer) As System.Data.DataTable
        ' Invoke looks up this proxy method by the name given in the string. It serializes the
        ' array entries by position against the method's parameters, so the string must match the
        ' function name exactly and the array order must match the signature. A SOAP fault comes
        ' back as a SoapException and a transport failure as a WebException, thrown from this
        ' line.
        Dim results() As Object = Me.Invoke("GetListaOrdiniOperatori", New Object() {pw, tipo, quantità, idOperatore})
        ' The return value is always the first element of the results array. If the reply
        ' deserializes to something other than a DataTable, the cast throws InvalidCastException.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetListaOrdiniOperatoriAsync(ByVal pw As String, ByVal tipo As TipoListaOrdini, ByVal quantità As Integer, ByVal idOperatore As Integer)
        ' Convenience overload with no user state. With a Nothing state, the caller cannot tell
        ' concurrent calls of this operation apart in the Completed handler, and CancelAsync
        ' cannot target one of them.
        Me.GetListaOrdiniOperatoriAsync(pw, tipo, quantità, idOperatore, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetListaOrdiniOperatoriAsync(ByVal pw As String, ByVal tipo As TipoListaOrdini, ByVal quantità As Integer, ByVal idOperatore As Integer, ByVal userState As Object)
        ' The callback delegate is created lazily and kept in a field, so repeated async calls
        ' reuse one delegate instead of allocating a new one each time.
        If (Me.GetListaOrdiniOperatoriOperationCompleted Is Nothing) Then
            ' The delegate points at OnGetListaOrdiniOperatoriOperationCompleted, which turns the
            ' raw completion args into the typed event.
            Me.GetListaOrdiniOperatoriOperationCompleted = AddressOf Me.OnGetListaOrdiniOperatoriOperationCompleted
        End If
        ' The call returns at once. The reply arrives later through the cached callback, posted
        ' through the synchronization context captured when the call started, so a UI caller gets
        ' its event on the UI thread. userState travels with the call and comes back in the event
        ' args.
        Me.InvokeAsync("GetListaOrdiniOperatori", New Object() {pw, tipo, quantità, idOperatore}, Me.GetListaOrdiniOperatoriOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetListaOrdiniOperatoriCompleted only if a handler is subscribed. The DataTable
    ''' result stays inside the Results array that is passed on.
    ''' </summary>
    Private Sub OnGetListaOrdiniOperatoriOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListaOrdiniOperatoriCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' An exception from the remote call is delivered through invokeArgs.Error, never
            ' thrown, so a subscriber that ignores Error will miss failures.
            RaiseEvent GetListaOrdiniOperatoriCompleted(Me, New GetListaOrdiniOperatoriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsOrdineRinnovo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsOrdineRinnovo(ByVal pw As String, ByVal ordineID As Integer) As Boolean
        ' Sends pw and ordineID as two wrapped child elements. Their XML element names come from
        ' the parameter names, so renaming a parameter changes what the server receives.
        Dim results() As Object = Me.Invoke("IsOrdineRinnovo", New Object() {pw, ordineID})
        ' With Option Strict Off, CType on the boxed reply gives a Boolean. A reply the serializer
        ' could not read as a Boolean fails here, not at the server.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub IsOrdineRinnovoAsync(ByVal pw As String, ByVal ordineID As Integer)
        ' Forwards with a Nothing user state to the full overload below.
        Me.IsOrdineRinnovoAsync(pw, ordineID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IsOrdineRinnovoAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
        ' Same lazy caching as the other async entry points. Checking for Nothing first keeps one
        ' delegate for this instance's whole lifetime.
        If (Me.IsOrdineRinnovoOperationCompleted Is Nothing) Then
            Me.IsOrdineRinnovoOperationCompleted = AddressOf Me.OnIsOrdineRinnovoOperationCompleted
        End If
        ' Argument order in the array must match the order used by the blocking IsOrdineRinnovo,
        ' because both go through the same method metadata.
        Me.InvokeAsync("IsOrdineRinnovo", New Object() {pw, ordineID}, Me.IsOrdineRinnovoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the completion args into IsOrdineRinnovoCompletedEventArgs. Nothing is raised when no
    ''' handler is subscribed.
    ''' </summary>
    Private Sub OnIsOrdineRinnovoOperationCompleted(ByVal arg As Object)
        If (Not (Me.IsOrdineRinnovoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent IsOrdineRinnovoCompleted(Me, New IsOrdineRinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddOrdine(ByVal pw As String, ByVal codiceCliente As Integer, ByVal dataOrdine As Date, ByVal preventivo As Boolean) As Integer
        ' Four values go to the server in this order: pw, codiceCliente, dataOrdine, preventivo.
        ' The Date is written in xs:dateTime form by the XML serializer.
        Dim results() As Object = Me.Invoke("AddOrdine", New Object() {pw, codiceCliente, dataOrdine, preventivo})
        ' The server's integer reply is passed back unchanged. No value is checked or mapped on
        ' the client side.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddOrdineAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal dataOrdine As Date, ByVal preventivo As Boolean)
        ' Forwards with a Nothing user state.
        Me.AddOrdineAsync(pw, codiceCliente, dataOrdine, preventivo, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddOrdineAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal dataOrdine As Date, ByVal preventivo As Boolean, ByVal userState As Object)
        ' Lazy creation of the shared completion delegate for AddOrdine.
        If (Me.AddOrdineOperationCompleted Is Nothing) Then
            Me.AddOrdineOperationCompleted = AddressOf Me.OnAddOrdineOperationCompleted
        End If
        ' Any exception from building or sending the request after this point is reported through
        ' the Completed event's Error, not to the caller of this Sub.
        Me.InvokeAsync("AddOrdine", New Object() {pw, codiceCliente, dataOrdine, preventivo}, Me.AddOrdineOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises AddOrdineCompleted with the integer reply boxed in Results.
    ''' </summary>
    Private Sub OnAddOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddOrdineCompleted(Me, New AddOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOrdineModuli", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddOrdineModuli(ByVal pw As String, ByVal codiceCliente As Integer, ByVal dataOrdine As Date) As Integer
        ' Same pattern as AddOrdine but with only three arguments: there is no preventivo flag in
        ' this request.
        Dim results() As Object = Me.Invoke("AddOrdineModuli", New Object() {pw, codiceCliente, dataOrdine})
        ' Unboxes the first result as Integer. The value reaches the caller exactly as the server
        ' sent it.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddOrdineModuliAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal dataOrdine As Date)
        ' Forwards with a Nothing user state.
        Me.AddOrdineModuliAsync(pw, codiceCliente, dataOrdine, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddOrdineModuliAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal dataOrdine As Date, ByVal userState As Object)
        ' Caches the callback once per proxy instance.
        If (Me.AddOrdineModuliOperationCompleted Is Nothing) Then
            Me.AddOrdineModuliOperationCompleted = AddressOf Me.OnAddOrdineModuliOperationCompleted
        End If
        ' The array here and the one in the blocking AddOrdineModuli must stay in the same order
        ' as the parameter list.
        Me.InvokeAsync("AddOrdineModuli", New Object() {pw, codiceCliente, dataOrdine}, Me.AddOrdineModuliOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handler for AddOrdineModuli completions, guarded so nothing happens without subscribers.
    ''' </summary>
    Private Sub OnAddOrdineModuliOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddOrdineModuliCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddOrdineModuliCompleted(Me, New AddOrdineModuliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsOrdineModuli", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsOrdineModuli(ByVal pw As String, ByVal ordineID As Integer) As Boolean
        ' Two-argument query, identical in shape to IsOrdineRinnovo apart from the operation name.
        Dim results() As Object = Me.Invoke("IsOrdineModuli", New Object() {pw, ordineID})
        ' Boolean reply taken from the first result slot.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub IsOrdineModuliAsync(ByVal pw As String, ByVal ordineID As Integer)
        ' Forwards with a Nothing user state.
        Me.IsOrdineModuliAsync(pw, ordineID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IsOrdineModuliAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
        ' Lazy creation of the IsOrdineModuli completion delegate.
        If (Me.IsOrdineModuliOperationCompleted Is Nothing) Then
            Me.IsOrdineModuliOperationCompleted = AddressOf Me.OnIsOrdineModuliOperationCompleted
        End If
        ' Starts the request without blocking. Completion is reported through
        ' IsOrdineModuliCompleted.
        Me.InvokeAsync("IsOrdineModuli", New Object() {pw, ordineID}, Me.IsOrdineModuliOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Repackages completion data for IsOrdineModuliCompleted subscribers.
    ''' </summary>
    Private Sub OnIsOrdineModuliOperationCompleted(ByVal arg As Object)
        If (Not (Me.IsOrdineModuliCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent IsOrdineModuliCompleted(Me, New IsOrdineModuliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOrdineGratuito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddOrdineGratuito(ByVal pw As String, ByVal codiceCliente As Integer, ByVal listaArticoli As String, ByVal scadenzaAnnuale As Boolean) As Integer
        ' listaArticoli is sent as one string element, and any structure inside it is up to the
        ' server. scadenzaAnnuale goes as a Boolean element.
        Dim results() As Object = Me.Invoke("AddOrdineGratuito", New Object() {pw, codiceCliente, listaArticoli, scadenzaAnnuale})
        ' Integer reply returned as received.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddOrdineGratuitoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal listaArticoli As String, ByVal scadenzaAnnuale As Boolean)
        ' Forwards with a Nothing user state.
        Me.AddOrdineGratuitoAsync(pw, codiceCliente, listaArticoli, scadenzaAnnuale, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddOrdineGratuitoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal listaArticoli As String, ByVal scadenzaAnnuale As Boolean, ByVal userState As Object)
        ' Callback is created on the first async call and reused afterwards.
        If (Me.AddOrdineGratuitoOperationCompleted Is Nothing) Then
            Me.AddOrdineGratuitoOperationCompleted = AddressOf Me.OnAddOrdineGratuitoOperationCompleted
        End If
        ' Same four values as the blocking AddOrdineGratuito, in the same order.
        Me.InvokeAsync("AddOrdineGratuito", New Object() {pw, codiceCliente, listaArticoli, scadenzaAnnuale}, Me.AddOrdineGratuitoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises AddOrdineGratuitoCompleted if anyone listens.
    ''' </summary>
    Private Sub OnAddOrdineGratuitoOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddOrdineGratuitoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddOrdineGratuitoCompleted(Me, New AddOrdineGratuitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOrdineGratuito2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddOrdineGratuito2(ByVal pw As String, ByVal codiceCliente As Integer, ByVal listaArticoli As String, ByVal scadenza As Date) As Integer
        ' Differs from AddOrdineGratuito only in its last argument: a Date named scadenza replaces
        ' the Boolean, so the request carries a different final element.
        Dim results() As Object = Me.Invoke("AddOrdineGratuito2", New Object() {pw, codiceCliente, listaArticoli, scadenza})
        ' Integer reply returned as received.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddOrdineGratuito2Async(ByVal pw As String, ByVal codiceCliente As Integer, ByVal listaArticoli As String, ByVal scadenza As Date)
        ' Forwards with a Nothing user state.
        Me.AddOrdineGratuito2Async(pw, codiceCliente, listaArticoli, scadenza, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddOrdineGratuito2Async(ByVal pw As String, ByVal codiceCliente As Integer, ByVal listaArticoli As String, ByVal scadenza As Date, ByVal userState As Object)
        ' Lazy creation of the AddOrdineGratuito2 completion delegate.
        If (Me.AddOrdineGratuito2OperationCompleted Is Nothing) Then
            Me.AddOrdineGratuito2OperationCompleted = AddressOf Me.OnAddOrdineGratuito2OperationCompleted
        End If
        ' Argument order must stay pw, codiceCliente, listaArticoli, scadenza to match the method
        ' metadata Invoke reads.
        Me.InvokeAsync("AddOrdineGratuito2", New Object() {pw, codiceCliente, listaArticoli, scadenza}, Me.AddOrdineGratuito2OperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Typed completion event for AddOrdineGratuito2.
    ''' </summary>
    Private Sub OnAddOrdineGratuito2OperationCompleted(ByVal arg As Object)
        If (Not (Me.AddOrdineGratuito2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddOrdineGratuito2Completed(Me, New AddOrdineGratuito2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteOrdine(ByVal pw As String, ByVal ordineID As Integer) As Integer
        ' Sends a single order identifier with pw. The Integer result is not interpreted here.
        Dim results() As Object = Me.Invoke("DeleteOrdine", New Object() {pw, ordineID})
        ' First result unboxed as Integer.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub DeleteOrdineAsync(ByVal pw As String, ByVal ordineID As Integer)
        ' Forwards with a Nothing user state.
        Me.DeleteOrdineAsync(pw, ordineID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DeleteOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
        ' Caches the DeleteOrdine completion delegate.
        If (Me.DeleteOrdineOperationCompleted Is Nothing) Then
            Me.DeleteOrdineOperationCompleted = AddressOf Me.OnDeleteOrdineOperationCompleted
        End If
        ' Starts the delete request asynchronously. A later CancelAsync with the same userState
        ' can stop it before it completes.
        Me.InvokeAsync("DeleteOrdine", New Object() {pw, ordineID}, Me.DeleteOrdineOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises DeleteOrdineCompleted only when subscribed.
    ''' </summary>
    Private Sub OnDeleteOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteOrdineCompleted(Me, New DeleteOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteOrdiniApertiCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteOrdiniApertiCliente(ByVal pw As String, ByVal clienteID As Integer) As Integer
        ' Sends clienteID, not an order id, as the second element. The parameter name sets the
        ' element name on the wire.
        Dim results() As Object = Me.Invoke("DeleteOrdiniApertiCliente", New Object() {pw, clienteID})
        ' Integer reply returned as received.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub DeleteOrdiniApertiClienteAsync(ByVal pw As String, ByVal clienteID As Integer)
        ' Forwards with a Nothing user state.
        Me.DeleteOrdiniApertiClienteAsync(pw, clienteID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DeleteOrdiniApertiClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        ' Lazy creation of the DeleteOrdiniApertiCliente completion delegate.
        If (Me.DeleteOrdiniApertiClienteOperationCompleted Is Nothing) Then
            Me.DeleteOrdiniApertiClienteOperationCompleted = AddressOf Me.OnDeleteOrdiniApertiClienteOperationCompleted
        End If
        ' Non-blocking start. The outcome arrives through DeleteOrdiniApertiClienteCompleted.
        Me.InvokeAsync("DeleteOrdiniApertiCliente", New Object() {pw, clienteID}, Me.DeleteOrdiniApertiClienteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Typed completion event for DeleteOrdiniApertiCliente.
    ''' </summary>
    Private Sub OnDeleteOrdiniApertiClienteOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteOrdiniApertiClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteOrdiniApertiClienteCompleted(Me, New DeleteOrdiniApertiClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateOrdine(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal data As Date, ByVal promo As String, ByVal spedizione As Integer, ByVal speseSped As Decimal, ByVal altreSpese As Decimal, ByVal aliquotaIVA As Double, ByVal preventivo As Boolean, ByVal modoPagamento As Integer, ByVal spesePagam As Decimal, ByVal idIndirizzo As Integer, ByVal descrAltreSpese As String, ByVal note As String) As Integer
        ' This array holds 14 values, matched to the 14 parameters by position. Swapping speseSped
        ' and altreSpese, both Decimal, would still compile and send each amount under the other's
        ' element name, so keep this order in step with the signature and with UpdateOrdineAsync.
        Dim results() As Object = Me.Invoke("UpdateOrdine", New Object() {pw, codiceOrdine, data, promo, spedizione, speseSped, altreSpese, aliquotaIVA, preventivo, modoPagamento, spesePagam, idIndirizzo, descrAltreSpese, note})
        ' Integer reply returned as received.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub UpdateOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal data As Date, ByVal promo As String, ByVal spedizione As Integer, ByVal speseSped As Decimal, ByVal altreSpese As Decimal, ByVal aliquotaIVA As Double, ByVal preventivo As Boolean, ByVal modoPagamento As Integer, ByVal spesePagam As Decimal, ByVal idIndirizzo As Integer, ByVal descrAltreSpese As String, ByVal note As String)
        ' Forwards all 14 values plus a Nothing user state. Any parameter added to the signature
        ' must be added here too.
        Me.UpdateOrdineAsync(pw, codiceOrdine, data, promo, spedizione, speseSped, altreSpese, aliquotaIVA, preventivo, modoPagamento, spesePagam, idIndirizzo, descrAltreSpese, note, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal data As Date, ByVal promo As String, ByVal spedizione As Integer, ByVal speseSped As Decimal, ByVal altreSpese As Decimal, ByVal aliquotaIVA As Double, ByVal preventivo As Boolean, ByVal modoPagamento As Integer, ByVal spesePagam As Decimal, ByVal idIndirizzo As Integer, ByVal descrAltreSpese As String, ByVal note As String, ByVal userState As Object)
        ' Lazy creation of the UpdateOrdine completion delegate.
        If (Me.UpdateOrdineOperationCompleted Is Nothing) Then
            Me.UpdateOrdineOperationCompleted = AddressOf Me.OnUpdateOrdineOperationCompleted
        End If
        ' Must list the same 14 values in the same order as the blocking UpdateOrdine, because
        ' both calls use one set of method metadata.
        Me.InvokeAsync("UpdateOrdine", New Object() {pw, codiceOrdine, data, promo, spedizione, speseSped, altreSpese, aliquotaIVA, preventivo, modoPagamento, spesePagam, idIndirizzo, descrAltreSpese, note}, Me.UpdateOrdineOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises UpdateOrdineCompleted with the integer reply inside Results.
    ''' </summary>
    Private Sub OnUpdateOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateOrdineCompleted(Me, New UpdateOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TrasformaPreventivo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TrasformaPreventivo(ByVal pw As String, ByVal codiceOrdine As Integer) As Boolean
        ' Two-argument request with a Boolean reply, using codiceOrdine as the element name for
        ' the order.
        Dim results() As Object = Me.Invoke("TrasformaPreventivo", New Object() {pw, codiceOrdine})
        ' Boolean reply taken from the first result slot.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub TrasformaPreventivoAsync(ByVal pw As String, ByVal codiceOrdine As Integer)
        ' Forwards with a Nothing user state.
        Me.TrasformaPreventivoAsync(pw, codiceOrdine, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub TrasformaPreventivoAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal userState As Object)
        ' Caches the TrasformaPreventivo completion delegate.
        If (Me.TrasformaPreventivoOperationCompleted Is Nothing) Then
            Me.TrasformaPreventivoOperationCompleted = AddressOf Me.OnTrasformaPreventivoOperationCompleted
        End If
        ' Starts the call without blocking. Completion is reported through
        ' TrasformaPreventivoCompleted.
        Me.InvokeAsync("TrasformaPreventivo", New Object() {pw, codiceOrdine}, Me.TrasformaPreventivoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Repackages completion data for TrasformaPreventivoCompleted subscribers.
    ''' </summary>
    Private Sub OnTrasformaPreventivoOperationCompleted(ByVal arg As Object)
        If (Not (Me.TrasformaPreventivoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TrasformaPreventivoCompleted(Me, New TrasformaPreventivoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' Shadows the base method and simply forwards to it, so a call through a base-typed
        ' reference behaves the same way. The base class finds the pending call started with the
        ' same userState and ends it, and the Completed event then reports Cancelled.
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Returns True only for an absolute URL whose host is the literal name localhost, in any
    ''' letter case, and whose port is 1024 or higher.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Short-circuits so that Nothing and the shared empty string both return False before a
        ' Uri is built.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' The System.Uri constructor throws UriFormatException for a relative or malformed string,
        ' so such input raises an exception instead of returning False.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        ' Reached for every non-empty URL that fails either the port test or the host test.
        Return false
    End Function
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Class DatiSoftware
    
    ''' <summary>
    ''' Backing field for ID. It stays 0 when the XML has no matching element.
    ''' </summary>
    Private idField As Integer
    
    ''' <summary>
    ''' Backing field for Nome. It is Nothing, not an empty string, when the element is missing from
    ''' the XML.
    ''' </summary>
    Private nomeField As String
    
    ''' <summary>
    ''' Backing field for DataAgg. It keeps Date's default, DateTime.MinValue, when the element is
    ''' absent.
    ''' </summary>
    Private dataAggField As Date
    
    ''' <summary>
    ''' V1_Major through V4_Revision are four separate integers, and each defaults to 0 if its
    ''' element is missing. A reply with only major and minor parts gives 0 for the other two.
    ''' </summary>
    Private v1_MajorField As Integer
    
    ''' <summary>
    ''' Second of the four version integers, serialized under its own element name V2_Minor.
    ''' </summary>
    Private v2_MinorField As Integer
    
    ''' <summary>
    ''' Third of the four version integers, serialized as V3_Build.
    ''' </summary>
    Private v3_BuildField As Integer
    
    ''' <summary>
    ''' Fourth of the four version integers, serialized as V4_Revision.
    ''' </summary>
    Private v4_RevisionField As Integer
    
    ''' <summary>
    ''' Backing field for URL. It is stored as plain text, and no Uri parsing or validation happens
    ''' in this class.
    ''' </summary>
    Private uRLField As String
    
    ''' <summary>
    ''' Backing field for URLFullDownload. It is also plain text, with a Nothing default when
    ''' absent.
    ''' </summary>
    Private uRLFullDownloadField As String
    
    '''<remarks/>
    Public Property ID() As Integer
        Get
            ' Public read/write properties like this one are what the XML serializer reads and
            ' writes. The private fields are used directly only by binary serialization through
            ' SerializableAttribute.
            Return Me.idField
        End Get
        Set
            ' No validation in any setter of this class, so any integer, including negative ones,
            ' is accepted.
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Nome() As String
        Get
            Return Me.nomeField
        End Get
        Set
            ' Accepts Nothing, and the XML serializer then writes no element for it.
            Me.nomeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property DataAgg() As Date
        Get
            Return Me.dataAggField
        End Get
        Set
            ' A Date with any Kind is accepted. The serializer writes it as xs:dateTime.
            Me.dataAggField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property V1_Major() As Integer
        Get
            Return Me.v1_MajorField
        End Get
        Set
            Me.v1_MajorField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property V2_Minor() As Integer
        Get
            Return Me.v2_MinorField
        End Get
        Set
            Me.v2_MinorField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property V3_Build() As Integer
        Get
            Return Me.v3_BuildField
        End Get
        Set
            Me.v3_BuildField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property V4_Revision() As Integer
        Get
            Return Me.v4_RevisionField
        End Get
        Set
            Me.v4_RevisionField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property URL() As String
        Get
            Return Me.uRLField
        End Get
        Set
            Me.uRLField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property URLFullDownload() As String
        Get
            Return Me.uRLFullDownloadField
        End Get
        Set
            Me.uRLFullDownloadField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Class Ricerca
    
    ''' <summary>
    ''' Holds a Connettore enum value. It defaults to the enum's zero value when unset or absent
    ''' from the XML.
    ''' </summary>
    Private tipoConnField As Connettore
    
    ''' <summary>
    ''' Holds a CampiRicercaCliente enum value. It defaults to the enum's zero value when unset.
    ''' </summary>
    Private tipoField As CampiRicercaCliente
    
    ''' <summary>
    ''' Holds a TipoRicerca enum value. It defaults to the enum's zero value when unset.
    ''' </summary>
    Private tipoRicercaField As TipoRicerca
    
    ''' <summary>
    ''' Free-text value with no length or format check. It is Nothing until assigned.
    ''' </summary>
    Private valoreField As String
    
    '''<remarks/>
    Public Property tipoConn() As Connettore
        Get
            ' Lower-case property names such as tipoConn become the XML element names exactly as
            ' written, so their casing is part of the wire format.
            Return Me.tipoConnField
        End Get
        Set
            ' An enum value with no named member would fail when the serializer writes it, because
            ' only named members map to XML text.
            Me.tipoConnField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property tipo() As CampiRicercaCliente
        Get
            ' Element name on the wire is tipo, taken directly from this property name.
            Return Me.tipoField
        End Get
        Set
            Me.tipoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property tipoRicerca() As TipoRicerca
        Get
            ' Element name on the wire is tipoRicerca.
            Return Me.tipoRicercaField
        End Get
        Set
            Me.tipoRicercaField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property valore() As String
        Get
            ' Element name on the wire is valore.
            Return Me.valoreField
        End Get
        Set
            Me.valoreField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Class DatiCompleanno
    
    ''' <summary>
    ''' Backing field for IDCliente, 0 when missing from the XML.
    ''' </summary>
    Private iDClienteField As Integer
    
    ''' <summary>
    ''' String fields in this class all start as Nothing and stay so when the element is absent.
    ''' </summary>
    Private nomeField As String
    
    Private cognomeField As String
    
    Private ragioneSocialeField As String
    
    ''' <summary>
    ''' Boolean defaults to False when the element is missing, so a missing value cannot be told
    ''' apart from an explicit False.
    ''' </summary>
    Private sessoFemminileField As Boolean
    
    Private recapitoMobileField As String
    
    Private codiceFiscaleField As String
    
    ''' <summary>
    ''' Giorno and Mese are plain integers with no range check here. Values such as 0 or 13 pass
    ''' through unchanged.
    ''' </summary>
    Private giornoField As Integer
    
    ''' <summary>
    ''' Backing field for Mese. It is independent of Giorno, so no combined date check is made.
    ''' </summary>
    Private meseField As Integer
    
    '''<remarks/>
    Public Property IDCliente() As Integer
        Get
            ' Each accessor in this class only reads or writes its backing field, with no side
            ' effects.
            Return Me.iDClienteField
        End Get
        Set
            ' No check that the id is positive.
            Me.iDClienteField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Nome() As String
        Get
            Return Me.nomeField
        End Get
        Set
            Me.nomeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Cognome() As String
        Get
            Return Me.cognomeField
        End Get
        Set
            Me.cognomeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property RagioneSociale() As String
        Get
            Return Me.ragioneSocialeField
        End Get
        Set
            Me.ragioneSocialeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property SessoFemminile() As Boolean
        Get
            Return Me.sessoFemminileField
        End Get
        Set
            ' Stores exactly the Boolean given, with no conversion.
            Me.sessoFemminileField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property RecapitoMobile() As String
        Get
            Return Me.recapitoMobileField
        End Get
        Set
            Me.recapitoMobileField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CodiceFiscale() As String
        Get
            Return Me.codiceFiscaleField
        End Get
        Set
            ' Stored as given. No format check is applied to the string.
            Me.codiceFiscaleField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Giorno() As Integer
        Get
            Return Me.giornoField
        End Get
        Set
            ' Any integer is stored as given.
            Me.giornoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Mese() As Integer
        Get
            Return Me.meseField
        End Get
        Set
            ' Any integer is stored as given.
            Me.meseField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Class CoppiaStringhe
    
    ''' <summary>
    ''' Backing field for s1, Nothing until set.
    ''' </summary>
    Private s1Field As String
    
    ''' <summary>
    ''' Backing field for s2, Nothing until set.
    ''' </summary>
    Private s2Field As String
    
    '''<remarks/>
    Public Property s1() As String
        Get
            ' The property name s1 is used unchanged as the XML element name.
            Return Me.s1Field
        End Get
        Set
            Me.s1Field = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property s2() As String
        Get
            ' The property name s2 is used unchanged as the XML element name.
            Return Me.s2Field
        End Get
        Set
            Me.s2Field = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Class StatoBloccoCliente
    
    ''' <summary>
    ''' Backing field for Esito. False when missing from the XML.
    ''' </summary>
    Private esitoField As Boolean
    
    ''' <summary>
    ''' Backing field for Operatore. 0 when missing.
    ''' </summary>
    Private operatoreField As Integer
    
    '''<remarks/>
    Public Property Esito() As Boolean
        Get
            Return Me.esitoField
        End Get
        Set
            Me.esitoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Operatore() As Integer
        Get
            Return Me.operatoreField
        End Get
        Set
            Me.operatoreField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1086.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
Public Class DatiOperatore
    
    ''' <summary>
    ''' Backing field for NomeVisualizzato. Nothing when absent.
    ''' </summary>
    Private nomeVisualizzatoField As String
    
    ''' <summary>
    ''' Backing field for Livello. A plain integer with no range enforced here.
    ''' </summary>
    Private livelloField As Integer
    
    ''' <summary>
    ''' Backing field for ID. 0 when missing.
    ''' </summary>
    Private idField As Integer
    
    ''' <summary>
    ''' Holds a StatoOperatore enum value. It defaults to the enum's zero value.
    ''' </summary>
    Private statoField As StatoOperatore
    
    ''' <summary>
    ''' The field name carries the same spelling as the ConnessionaValida property, which fixes the
    ''' XML element name. Correcting the spelling in one place only would break the mapping.
    ''' </summary>
    Private connessionaValidaField As Boolean
    
    '''<remarks/>
    Public Property NomeVisualizzato() As String
        Get
            Return Me.nomeVisualizzatoField
        End Get
        Set
            Me.nomeVisualizzatoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Livello() As Integer
        Get
            Return Me.livelloField
        End Get
        Set
            Me.livelloField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ID() As Integer
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Stato() As StatoOperatore
        Get
            Return Me.statoField
        End Get
        Set
            Me.statoField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property ConnessionaValida() As Boolean
        Get
            ' Returns False for an object that was created but never filled, because False is the
            ' Boolean default.
            Return Me.connessionaValidaField
        End Get
        Set
            ' Any Boolean is stored as given.
            Me.connessionaValidaField = value
        End Set
    End Property
End Class
