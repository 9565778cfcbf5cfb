' Option Strict Off is what lets CType on the Object results below use the runtime conversion
' routines. The code calls operations on a remote SOAP web service covering order summaries and
' totals, quotes, invoices, credit notes, promo codes, OTP lists and payment outcomes. Each
' operation has a blocking method that sends its arguments through Invoke and casts the first
' value of the reply. It also has two Async overloads that queue the same request with
' InvokeAsync, and a private handler that turns the finished call into a typed Completed event.
' Each handler delegate is stored in a field on the first asynchronous call and reused afterwards.
' The name string given to Invoke and InvokeAsync must equal the blocking method's name, because
' the base class finds the SOAP attribute and parameter list by that name.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class DormeToService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Runs when a queued ImportoTotaleArticoliOrdine request finishes. InvokeAsync posts this
    ''' callback through the synchronization context captured when the call was queued, so in a UI
    ''' app it runs on the thread that started the call.
    ''' </summary>
    Private Sub OnImportoTotaleArticoliOrdineOperationCompleted(ByVal arg As Object)
        ' The event's backing field is Nothing while no handler is attached; in that case the
        ' reply, any error and the cancel flag are dropped without notice.
        If (Not (Me.ImportoTotaleArticoliOrdineCompletedEvent) Is Nothing) Then
            ' The base class passes an InvokeCompletedEventArgs to this callback, so the cast
            ' holds; any other argument would raise InvalidCastException.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Errors from the asynchronous call are not thrown; they travel to the handler in
            ' Error, next to the caller's UserState and the Cancelled flag.
            RaiseEvent ImportoTotaleArticoliOrdineCompleted(Me, New ImportoTotaleArticoliOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The SOAP action and both namespaces must match the service description. Literal use with
    ''' Wrapped style sends the parameters as child elements of one element named after the
    ''' operation, in declared order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetRiepilogoOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetRiepilogoOrdine(ByVal pw As String, ByVal codice As Integer) As System.Data.DataTable
        ' Invoke blocks until the reply arrives and throws on a SOAP fault or transport error. The
        ' base class pairs array entries with the method's parameters by position, so order and
        ' count must match the signature.
        Dim results() As Object = Me.Invoke("GetRiepilogoOrdine", New Object() {pw, codice})
        ' Element 0 holds the return value. If the reply carries no table, it is Nothing and CType
        ' returns Nothing rather than throwing, so callers receive Nothing.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as user state, so the completed event's UserState is Nothing for calls made
    ''' through this overload.
    ''' </summary>
    Public Overloads Sub GetRiepilogoOrdineAsync(ByVal pw As String, ByVal codice As Integer)
        Me.GetRiepilogoOrdineAsync(pw, codice, Nothing)
    End Sub
    
    ''' <summary>
    ''' Returns at once and reports the outcome through GetRiepilogoOrdineCompleted. userState comes
    ''' back unchanged in that event and is the key CancelAsync uses to cancel this particular call.
    ''' </summary>
    Public Overloads Sub GetRiepilogoOrdineAsync(ByVal pw As String, ByVal codice As Integer, ByVal userState As Object)
        ' The delegate is created only on the first asynchronous call and kept in the field, so
        ' every later call reuses the same instance.
        If (Me.GetRiepilogoOrdineOperationCompleted Is Nothing) Then
            Me.GetRiepilogoOrdineOperationCompleted = AddressOf Me.OnGetRiepilogoOrdineOperationCompleted
        End If
        ' Uses the same operation name and argument order as the blocking call; only the delivery
        ' of the result differs.
        Me.InvokeAsync("GetRiepilogoOrdine", New Object() {pw, codice}, Me.GetRiepilogoOrdineOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Counterpart of the other completion handlers, wrapping the reply in
    ''' GetRiepilogoOrdineCompletedEventArgs for subscribers.
    ''' </summary>
    Private Sub OnGetRiepilogoOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetRiepilogoOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetRiepilogoOrdineCompleted(Me, New GetRiepilogoOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same binding settings as the other operations; only the SOAP action and the wrapper element
    ''' name change.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IndirizzoDefinito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IndirizzoDefinito(ByVal pw As String, ByVal idCliente As Integer) As Boolean
        ' pw goes first and idCliente second, matching the parameter order the base class reads
        ' from this method.
        Dim results() As Object = Me.Invoke("IndirizzoDefinito", New Object() {pw, idCliente})
        ' Under the runtime conversion a Nothing reply becomes False instead of raising an error,
        ' so an empty response reads as a negative answer.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Shorthand overload that supplies Nothing as the user state.
    ''' </summary>
    Public Overloads Sub IndirizzoDefinitoAsync(ByVal pw As String, ByVal idCliente As Integer)
        Me.IndirizzoDefinitoAsync(pw, idCliente, Nothing)
    End Sub
    
    ''' <summary>
    ''' Queues the request without waiting; the Boolean answer arrives later in
    ''' IndirizzoDefinitoCompleted.
    ''' </summary>
    Public Overloads Sub IndirizzoDefinitoAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
        ' Lazily wires the completion handler once; clearing this field would only cause it to be
        ' recreated on the next call.
        If (Me.IndirizzoDefinitoOperationCompleted Is Nothing) Then
            Me.IndirizzoDefinitoOperationCompleted = AddressOf Me.OnIndirizzoDefinitoOperationCompleted
        End If
        Me.InvokeAsync("IndirizzoDefinito", New Object() {pw, idCliente}, Me.IndirizzoDefinitoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises IndirizzoDefinitoCompleted only when someone subscribed; the cast relies on the base
    ''' class supplying InvokeCompletedEventArgs.
    ''' </summary>
    Private Sub OnIndirizzoDefinitoOperationCompleted(ByVal arg As Object)
        If (Not (Me.IndirizzoDefinitoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent IndirizzoDefinitoCompleted(Me, New IndirizzoDefinitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Five parameters are sent in declared order. The TipoLingua value is written by the XML
    ''' serializer as its enum member name, so renaming a member changes what the server receives.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddPreventivo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddPreventivo(ByVal pw As String, ByVal codicePrev As Integer, ByVal lang As TipoLingua, ByVal inviaEmail As Boolean, ByVal indirizzoEmail As String) As Integer
        ' The array must list pw, codicePrev, lang, inviaEmail and indirizzoEmail exactly in the
        ' signature's order.
        Dim results() As Object = Me.Invoke("AddPreventivo", New Object() {pw, codicePrev, lang, inviaEmail, indirizzoEmail})
        ' An Integer reply that is Nothing converts to 0, so a zero result cannot be told apart
        ' from an absent value here.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub AddPreventivoAsync(ByVal pw As String, ByVal codicePrev As Integer, ByVal lang As TipoLingua, ByVal inviaEmail As Boolean, ByVal indirizzoEmail As String)
        Me.AddPreventivoAsync(pw, codicePrev, lang, inviaEmail, indirizzoEmail, Nothing)
    End Sub
    
    ''' <summary>
    ''' Carries the same five arguments as the blocking call, plus userState for matching and
    ''' cancelling this request.
    ''' </summary>
    Public Overloads Sub AddPreventivoAsync(ByVal pw As String, ByVal codicePrev As Integer, ByVal lang As TipoLingua, ByVal inviaEmail As Boolean, ByVal indirizzoEmail As String, ByVal userState As Object)
        ' The delegate is built once and then shared by all later AddPreventivoAsync calls on this
        ' instance.
        If (Me.AddPreventivoOperationCompleted Is Nothing) Then
            Me.AddPreventivoOperationCompleted = AddressOf Me.OnAddPreventivoOperationCompleted
        End If
        Me.InvokeAsync("AddPreventivo", New Object() {pw, codicePrev, lang, inviaEmail, indirizzoEmail}, Me.AddPreventivoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the finished call in AddPreventivoCompletedEventArgs, so subscribers get the Integer
    ''' reply alongside Error and Cancelled.
    ''' </summary>
    Private Sub OnAddPreventivoOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddPreventivoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddPreventivoCompleted(Me, New AddPreventivoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike AddPreventivo, this operation takes only a password and one identifier.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddPreventivo2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddPreventivo2(ByVal pw As String, ByVal id As Integer) As Integer
        ' Blocks and throws on failure like the other synchronous calls.
        Dim results() As Object = Me.Invoke("AddPreventivo2", New Object() {pw, id})
        ' A Nothing reply converts to 0 under the runtime conversion.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub AddPreventivo2Async(ByVal pw As String, ByVal id As Integer)
        Me.AddPreventivo2Async(pw, id, Nothing)
    End Sub
    
    ''' <summary>
    ''' Queues AddPreventivo2 and returns at once; results arrive through AddPreventivo2Completed.
    ''' </summary>
    Public Overloads Sub AddPreventivo2Async(ByVal pw As String, ByVal id As Integer, ByVal userState As Object)
        If (Me.AddPreventivo2OperationCompleted Is Nothing) Then
            Me.AddPreventivo2OperationCompleted = AddressOf Me.OnAddPreventivo2OperationCompleted
        End If
        Me.InvokeAsync("AddPreventivo2", New Object() {pw, id}, Me.AddPreventivo2OperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Does nothing if AddPreventivo2Completed has no subscribers.
    ''' </summary>
    Private Sub OnAddPreventivo2OperationCompleted(ByVal arg As Object)
        If (Not (Me.AddPreventivo2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddPreventivo2Completed(Me, New AddPreventivo2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Boolean query keyed by pw and codiceOrdine, bound with the shared namespace and Wrapped
    ''' style.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsOrdineFatturato", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsOrdineFatturato(ByVal pw As String, ByVal codiceOrdine As Integer) As Boolean
        ' Both arguments go in the order declared above.
        Dim results() As Object = Me.Invoke("IsOrdineFatturato", New Object() {pw, codiceOrdine})
        ' A Nothing reply becomes False, the same outcome as a real negative answer.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub IsOrdineFatturatoAsync(ByVal pw As String, ByVal codiceOrdine As Integer)
        Me.IsOrdineFatturatoAsync(pw, codiceOrdine, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form; the Boolean answer reaches IsOrdineFatturatoCompleted with the caller's
    ''' userState.
    ''' </summary>
    Public Overloads Sub IsOrdineFatturatoAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal userState As Object)
        If (Me.IsOrdineFatturatoOperationCompleted Is Nothing) Then
            Me.IsOrdineFatturatoOperationCompleted = AddressOf Me.OnIsOrdineFatturatoOperationCompleted
        End If
        Me.InvokeAsync("IsOrdineFatturato", New Object() {pw, codiceOrdine}, Me.IsOrdineFatturatoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Copies the base class results into IsOrdineFatturatoCompletedEventArgs before raising the
    ''' event.
    ''' </summary>
    Private Sub OnIsOrdineFatturatoOperationCompleted(ByVal arg As Object)
        If (Not (Me.IsOrdineFatturatoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent IsOrdineFatturatoCompleted(Me, New IsOrdineFatturatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' indirizzoEmail is an array here, so the serializer writes one child element per entry,
    ''' unlike the single string AddPreventivo takes.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddFattura", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddFattura(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal lang As TipoLingua, ByVal inviaEmail As Boolean, ByVal indirizzoEmail() As String) As Integer
        ' The array is passed as a single argument slot, keeping five entries in parameter order.
        Dim results() As Object = Me.Invoke("AddFattura", New Object() {pw, codiceOrdine, lang, inviaEmail, indirizzoEmail})
        ' The returned Integer falls back to 0 when the reply element is Nothing.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub AddFatturaAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal lang As TipoLingua, ByVal inviaEmail As Boolean, ByVal indirizzoEmail() As String)
        Me.AddFatturaAsync(pw, codiceOrdine, lang, inviaEmail, indirizzoEmail, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same five arguments as AddFattura, queued without blocking, with userState returned in
    ''' AddFatturaCompleted.
    ''' </summary>
    Public Overloads Sub AddFatturaAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal lang As TipoLingua, ByVal inviaEmail As Boolean, ByVal indirizzoEmail() As String, ByVal userState As Object)
        If (Me.AddFatturaOperationCompleted Is Nothing) Then
            Me.AddFatturaOperationCompleted = AddressOf Me.OnAddFatturaOperationCompleted
        End If
        Me.InvokeAsync("AddFattura", New Object() {pw, codiceOrdine, lang, inviaEmail, indirizzoEmail}, Me.AddFatturaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Builds AddFatturaCompletedEventArgs from the base class results and raises the event when
    ''' handlers exist.
    ''' </summary>
    Private Sub OnAddFatturaOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddFatturaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddFatturaCompleted(Me, New AddFatturaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' data is written as an XML dateTime, so the Date's Kind decides whether a time-zone offset is
    ''' included.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddNotaDiCredito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddNotaDiCredito(ByVal pw As String, ByVal liv As Integer, ByVal OrdineID As Integer, ByVal numero As Integer, ByVal data As Date) As Integer
        ' pw, liv, OrdineID, numero and data are sent in this order, matching the signature.
        Dim results() As Object = Me.Invoke("AddNotaDiCredito", New Object() {pw, liv, OrdineID, numero, data})
        ' A Nothing reply converts to 0.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub AddNotaDiCreditoAsync(ByVal pw As String, ByVal liv As Integer, ByVal OrdineID As Integer, ByVal numero As Integer, ByVal data As Date)
        Me.AddNotaDiCreditoAsync(pw, liv, OrdineID, numero, data, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form; errors appear in the event's Error instead of being thrown.
    ''' </summary>
    Public Overloads Sub AddNotaDiCreditoAsync(ByVal pw As String, ByVal liv As Integer, ByVal OrdineID As Integer, ByVal numero As Integer, ByVal data As Date, ByVal userState As Object)
        If (Me.AddNotaDiCreditoOperationCompleted Is Nothing) Then
            Me.AddNotaDiCreditoOperationCompleted = AddressOf Me.OnAddNotaDiCreditoOperationCompleted
        End If
        Me.InvokeAsync("AddNotaDiCredito", New Object() {pw, liv, OrdineID, numero, data}, Me.AddNotaDiCreditoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises AddNotaDiCreditoCompleted with the typed reply when it has subscribers.
    ''' </summary>
    Private Sub OnAddNotaDiCreditoOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddNotaDiCreditoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddNotaDiCreditoCompleted(Me, New AddNotaDiCreditoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Four-argument Boolean query. Each argument is serialized under its own parameter's element
    ''' name, so renaming a parameter changes the request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsArticoloOrdinato", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsArticoloOrdinato(ByVal pw As String, ByVal clienteID As Integer, ByVal codiceArticolo As Integer, ByVal ordineCorrente As Integer) As Boolean
        ' Argument order clienteID, codiceArticolo, ordineCorrente must stay aligned with the
        ' declared parameters.
        Dim results() As Object = Me.Invoke("IsArticoloOrdinato", New Object() {pw, clienteID, codiceArticolo, ordineCorrente})
        ' Nothing converts to False, as in the other Boolean operations.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub IsArticoloOrdinatoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal codiceArticolo As Integer, ByVal ordineCorrente As Integer)
        Me.IsArticoloOrdinatoAsync(pw, clienteID, codiceArticolo, ordineCorrente, Nothing)
    End Sub
    
    ''' <summary>
    ''' Queues the query; the answer reaches IsArticoloOrdinatoCompleted together with userState.
    ''' </summary>
    Public Overloads Sub IsArticoloOrdinatoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal codiceArticolo As Integer, ByVal ordineCorrente As Integer, ByVal userState As Object)
        If (Me.IsArticoloOrdinatoOperationCompleted Is Nothing) Then
            Me.IsArticoloOrdinatoOperationCompleted = AddressOf Me.OnIsArticoloOrdinatoOperationCompleted
        End If
        Me.InvokeAsync("IsArticoloOrdinato", New Object() {pw, clienteID, codiceArticolo, ordineCorrente}, Me.IsArticoloOrdinatoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Forwards the finished call as IsArticoloOrdinatoCompletedEventArgs.
    ''' </summary>
    Private Sub OnIsArticoloOrdinatoOperationCompleted(ByVal arg As Object)
        If (Not (Me.IsArticoloOrdinatoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent IsArticoloOrdinatoCompleted(Me, New IsArticoloOrdinatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Decimal reply, which keeps exact decimal digits instead of rounding to binary floating
    ''' point.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetTotaleOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetTotaleOrdine(ByVal pw As String, ByVal codiceOrdine As Integer) As Decimal
        Dim results() As Object = Me.Invoke("GetTotaleOrdine", New Object() {pw, codiceOrdine})
        ' A Nothing reply converts to 0D, so an absent total reads as zero.
        Return CType(results(0),Decimal)
    End Function
    
    Public Overloads Sub GetTotaleOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer)
        Me.GetTotaleOrdineAsync(pw, codiceOrdine, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of GetTotaleOrdine; the Decimal result is delivered in
    ''' GetTotaleOrdineCompleted.
    ''' </summary>
    Public Overloads Sub GetTotaleOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal userState As Object)
        If (Me.GetTotaleOrdineOperationCompleted Is Nothing) Then
            Me.GetTotaleOrdineOperationCompleted = AddressOf Me.OnGetTotaleOrdineOperationCompleted
        End If
        Me.InvokeAsync("GetTotaleOrdine", New Object() {pw, codiceOrdine}, Me.GetTotaleOrdineOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetTotaleOrdineCompleted only when subscribed.
    ''' </summary>
    Private Sub OnGetTotaleOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetTotaleOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetTotaleOrdineCompleted(Me, New GetTotaleOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Integer query keyed by idOrdine.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetModoPagamentoOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetModoPagamentoOrdine(ByVal pw As String, ByVal idOrdine As Integer) As Integer
        Dim results() As Object = Me.Invoke("GetModoPagamentoOrdine", New Object() {pw, idOrdine})
        ' A Nothing reply converts to 0.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub GetModoPagamentoOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer)
        Me.GetModoPagamentoOrdineAsync(pw, idOrdine, Nothing)
    End Sub
    
    ''' <summary>
    ''' Queues the call; its result is reported through GetModoPagamentoOrdineCompleted.
    ''' </summary>
    Public Overloads Sub GetModoPagamentoOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal userState As Object)
        If (Me.GetModoPagamentoOrdineOperationCompleted Is Nothing) Then
            Me.GetModoPagamentoOrdineOperationCompleted = AddressOf Me.OnGetModoPagamentoOrdineOperationCompleted
        End If
        Me.InvokeAsync("GetModoPagamentoOrdine", New Object() {pw, idOrdine}, Me.GetModoPagamentoOrdineOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the reply in GetModoPagamentoOrdineCompletedEventArgs.
    ''' </summary>
    Private Sub OnGetModoPagamentoOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetModoPagamentoOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetModoPagamentoOrdineCompleted(Me, New GetModoPagamentoOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' A Sub with no return value and no pw argument; only shopLogin and stringaEsito are sent.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SellaServer2Server", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub SellaServer2Server(ByVal shopLogin As String, ByVal stringaEsito As String)
        ' The reply array is discarded, but the call still blocks and still throws if the server
        ' returns a fault.
        Me.Invoke("SellaServer2Server", New Object() {shopLogin, stringaEsito})
    End Sub
    
    Public Overloads Sub SellaServer2ServerAsync(ByVal shopLogin As String, ByVal stringaEsito As String)
        Me.SellaServer2ServerAsync(shopLogin, stringaEsito, Nothing)
    End Sub
    
    ''' <summary>
    ''' Queues the request; completion is signalled through SellaServer2ServerCompleted with no
    ''' result value.
    ''' </summary>
    Public Overloads Sub SellaServer2ServerAsync(ByVal shopLogin As String, ByVal stringaEsito As String, ByVal userState As Object)
        If (Me.SellaServer2ServerOperationCompleted Is Nothing) Then
            Me.SellaServer2ServerOperationCompleted = AddressOf Me.OnSellaServer2ServerOperationCompleted
        End If
        Me.InvokeAsync("SellaServer2Server", New Object() {shopLogin, stringaEsito}, Me.SellaServer2ServerOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The only payload handed on is the error, cancel flag and user state.
    ''' </summary>
    Private Sub OnSellaServer2ServerOperationCompleted(ByVal arg As Object)
        If (Not (Me.SellaServer2ServerCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Plain AsyncCompletedEventArgs is used because this operation returns nothing, so
            ' invokeArgs.Results is not passed on.
            RaiseEvent SellaServer2ServerCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes an order id and an email, with no pw argument, and returns a String.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SellaRedirect", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function SellaRedirect(ByVal idOrdine As Integer, ByVal email As String) As String
        ' idOrdine comes first in the array, matching the signature order.
        Dim results() As Object = Me.Invoke("SellaRedirect", New Object() {idOrdine, email})
        ' A Nothing reply stays Nothing after CType, so callers may receive Nothing instead of a
        ' string.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub SellaRedirectAsync(ByVal idOrdine As Integer, ByVal email As String)
        Me.SellaRedirectAsync(idOrdine, email, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form; the String result arrives in SellaRedirectCompleted.
    ''' </summary>
    Public Overloads Sub SellaRedirectAsync(ByVal idOrdine As Integer, ByVal email As String, ByVal userState As Object)
        If (Me.SellaRedirectOperationCompleted Is Nothing) Then
            Me.SellaRedirectOperationCompleted = AddressOf Me.OnSellaRedirectOperationCompleted
        End If
        Me.InvokeAsync("SellaRedirect", New Object() {idOrdine, email}, Me.SellaRedirectOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises SellaRedirectCompleted with the typed result when handlers are attached.
    ''' </summary>
    Private Sub OnSellaRedirectOperationCompleted(ByVal arg As Object)
        If (Not (Me.SellaRedirectCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent SellaRedirectCompleted(Me, New SellaRedirectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends a Boolean flag and a String array, with one child element per array entry, and expects
    ''' no return value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOtp", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub AddOtp(ByVal pw As String, ByVal ric As Boolean, ByVal otp() As String)
        ' The reply is ignored; only faults, which are thrown, tell the caller something went
        ' wrong.
        Me.Invoke("AddOtp", New Object() {pw, ric, otp})
    End Sub
    
    Public Overloads Sub AddOtpAsync(ByVal pw As String, ByVal ric As Boolean, ByVal otp() As String)
        Me.AddOtpAsync(pw, ric, otp, Nothing)
    End Sub
    
    ''' <summary>
    ''' Queues AddOtp; completion carries no result, only Error, Cancelled and userState.
    ''' </summary>
    Public Overloads Sub AddOtpAsync(ByVal pw As String, ByVal ric As Boolean, ByVal otp() As String, ByVal userState As Object)
        If (Me.AddOtpOperationCompleted Is Nothing) Then
            Me.AddOtpOperationCompleted = AddressOf Me.OnAddOtpOperationCompleted
        End If
        Me.InvokeAsync("AddOtp", New Object() {pw, ric, otp}, Me.AddOtpOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Uses AsyncCompletedEventArgs like SellaServer2Server, since there is no return value to
    ''' expose.
    ''' </summary>
    Private Sub OnAddOtpOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddOtpCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddOtpCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' valore is a Double, unlike the Decimal total, so fractional values go over the wire in
    ''' binary floating-point form.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddPromo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddPromo(ByVal pw As String, ByVal codicePromo As String, ByVal tipoPerc As Boolean, ByVal valore As Double, ByVal dataScadenza As Date) As Integer
        ' The five arguments follow the declared order, with dataScadenza serialized as an XML
        ' dateTime.
        Dim results() As Object = Me.Invoke("AddPromo", New Object() {pw, codicePromo, tipoPerc, valore, dataScadenza})
        ' A Nothing reply converts to 0.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub AddPromoAsync(ByVal pw As String, ByVal codicePromo As String, ByVal tipoPerc As Boolean, ByVal valore As Double, ByVal dataScadenza As Date)
        Me.AddPromoAsync(pw, codicePromo, tipoPerc, valore, dataScadenza, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form; the Integer result reaches AddPromoCompleted with userState.
    ''' </summary>
    Public Overloads Sub AddPromoAsync(ByVal pw As String, ByVal codicePromo As String, ByVal tipoPerc As Boolean, ByVal valore As Double, ByVal dataScadenza As Date, ByVal userState As Object)
        If (Me.AddPromoOperationCompleted Is Nothing) Then
            Me.AddPromoOperationCompleted = AddressOf Me.OnAddPromoOperationCompleted
        End If
        Me.InvokeAsync("AddPromo", New Object() {pw, codicePromo, tipoPerc, valore, dataScadenza}, Me.AddPromoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the reply in AddPromoCompletedEventArgs before raising the event.
    ''' </summary>
    Private Sub OnAddPromoOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddPromoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddPromoCompleted(Me, New AddPromoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends both the current and the new code string, followed by the expiry date.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdatePromo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdatePromo(ByVal pw As String, ByVal codicePromo As String, ByVal nuovoCodicePromo As String, ByVal dataScadenza As Date) As Integer
        ' codicePromo precedes nuovoCodicePromo; swapping them in the array would send each under
        ' the other's element.
        Dim results() As Object = Me.Invoke("UpdatePromo", New Object() {pw, codicePromo, nuovoCodicePromo, dataScadenza})
        ' A Nothing reply converts to 0.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub UpdatePromoAsync(ByVal pw As String, ByVal codicePromo As String, ByVal nuovoCodicePromo As String, ByVal dataScadenza As Date)
        Me.UpdatePromoAsync(pw, codicePromo, nuovoCodicePromo, dataScadenza, Nothing)
    End Sub
    
    ''' <summary>
    ''' Queues UpdatePromo; its result is reported through UpdatePromoCompleted.
    ''' </summary>
    Public Overloads Sub UpdatePromoAsync(ByVal pw As String, ByVal codicePromo As String, ByVal nuovoCodicePromo As String, ByVal dataScadenza As Date, ByVal userState As Object)
        If (Me.UpdatePromoOperationCompleted Is Nothing) Then
            Me.UpdatePromoOperationCompleted = AddressOf Me.OnUpdatePromoOperationCompleted
        End If
        Me.InvokeAsync("UpdatePromo", New Object() {pw, codicePromo, nuovoCodicePromo, dataScadenza}, Me.UpdatePromoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises UpdatePromoCompleted only when subscribed.
    ''' </summary>
    Private Sub OnUpdatePromoOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdatePromoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdatePromoCompleted(Me, New UpdatePromoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes a password and the code string to remove, and returns an Integer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeletePromo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeletePromo(ByVal pw As String, ByVal codicePromo As String) As Integer
        ' Blocks until the reply arrives and throws on a fault.
        Dim results() As Object = Me.Invoke("DeletePromo", New Object() {pw, codicePromo})
        ' A Nothing reply converts to 0.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Supplies Nothing as user state to the full overload.
    ''' </summary>
    Public Overloads Sub DeletePromoAsync(ByVal pw As String, ByVal codicePromo As String)
        Me.DeletePromoAsync(pw, codicePromo, Nothing)
    End Sub
    
    ''' <summary>
    ''' Queues the request and returns at once, keeping userState for the completion and for
    ''' CancelAsync.
    ''' </summary>
    Public Overloads Sub DeletePromoAsync(ByVal pw As String, ByVal codicePromo As String, ByVal userState As Object)
        ' The handler field is filled once and reused by later DeletePromoAsync calls.
        If (Me.DeletePromoOperationCompleted Is Nothing) Then
            Me.DeletePromoOperationCompleted = AddressOf Me.OnDeletePromoOperationCompleted
        End If
        ' Same operation name and argument order as DeletePromo, so both paths build an identical
        ' request.
        Me.InvokeAsync("DeletePromo", New Object() {pw, codicePromo}, Me.DeletePromoOperationCompleted, userState)
    End Sub
    
End Class
