' Wraps a set of remote SOAP operations so that callers can run each one either blocking or in the
' background. Most operations follow one pattern: a synchronous method calls Invoke and unpacks
' results(0), a short async overload forwards Nothing as userState, a full async overload lazily
' binds a completion delegate and calls InvokeAsync, and a private handler turns the base class's
' InvokeCompletedEventArgs into a public completion event. The delegate fields live as long as the
' client instance, so each handler is bound once and then reused. Arguments travel as an Object
' array whose order must match the remote parameter order, and pw is the first element of each
' array. Operations without a result report completion with AsyncCompletedEventArgs, while those
' with a result pass invokeArgs.Results to their own args type.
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
    Public Overloads Sub InviaEmailCredenzialiAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        ' The delegate is created only on the first background InviaEmailCredenziali call and then
        ' kept in the field, so later calls reuse the same instance and all pending calls of this
        ' operation share one callback.
        If (Me.InviaEmailCredenzialiOperationCompleted Is Nothing) Then
            Me.InviaEmailCredenzialiOperationCompleted = AddressOf Me.OnInviaEmailCredenzialiOperationCompleted
        End If
        ' InvokeAsync finds the operation's SOAP metadata by this string, so it must match the
        ' name of the attributed synchronous method; if that method were renamed and this literal
        ' were not, the call would fail at run time. A non-Nothing userState must differ from that
        ' of every call still pending on this client, or the base class throws.
        Me.InvokeAsync("InviaEmailCredenziali", New Object() {pw, clienteID}, Me.InviaEmailCredenzialiOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per finished background request. The base class posts it through the
    ''' synchronization context captured by InvokeAsync, so in a UI application it runs on the
    ''' thread that started the call.
    ''' </summary>
    Private Sub OnInviaEmailCredenzialiOperationCompleted(ByVal arg As Object)
        ' InviaEmailCredenzialiCompletedEvent is the backing field VB creates for the
        ' InviaEmailCredenzialiCompleted event. It is Nothing while nobody has subscribed, and in
        ' that case the outcome, including any error, is dropped without notice.
        If (Not (Me.InviaEmailCredenzialiCompletedEvent) Is Nothing) Then
            ' The base class hands over its completion data as Object. This cast recovers the
            ' fault, the cancellation flag and the caller's userState.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The operation has no return value, so Results is not forwarded. A SOAP fault or
            ' transport failure reaches subscribers only through the Error property and is never
            ' thrown from here.
            RaiseEvent InviaEmailCredenzialiCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetContatore", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub SetContatore(ByVal pw As String, ByVal id As Integer, ByVal descrizione As String)
        ' Blocks until the response arrives. With Wrapped and Literal, Invoke writes pw, id and
        ' descrizione as children of one element named after the method, in RequestNamespace. A
        ' SOAP fault comes back as a thrown SoapException. For example, SetContatore(pw, 7, "x")
        ' sends id 7 and descrizione "x".
        Me.Invoke("SetContatore", New Object() {pw, id, descrizione})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SetContatoreAsync(ByVal pw As String, ByVal id As Integer, ByVal descrizione As String)
        ' Forwards Nothing as userState, so subscribers to SetContatoreCompleted cannot tell
        ' overlapping calls apart by UserState.
        Me.SetContatoreAsync(pw, id, descrizione, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SetContatoreAsync(ByVal pw As String, ByVal id As Integer, ByVal descrizione As String, ByVal userState As Object)
        ' Binds the handler only once per client instance, just as the other operations do.
        If (Me.SetContatoreOperationCompleted Is Nothing) Then
            Me.SetContatoreOperationCompleted = AddressOf Me.OnSetContatoreOperationCompleted
        End If
        ' The values are matched by position to the parameters of the synchronous SetContatore.
        ' The order pw, id, descrizione must therefore follow that signature exactly.
        Me.InvokeAsync("SetContatore", New Object() {pw, id, descrizione}, Me.SetContatoreOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for background SetContatore calls. It does nothing when
    ''' SetContatoreCompleted has no subscribers.
    ''' </summary>
    Private Sub OnSetContatoreOperationCompleted(ByVal arg As Object)
        If (Not (Me.SetContatoreCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Only Error, Cancelled and UserState reach the subscriber, because SetContatore
            ' returns nothing.
            RaiseEvent SetContatoreCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ResetContatori", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub ResetContatori(ByVal pw As String)
        ' Sends only pw and returns nothing. The only sign of success is that no exception is
        ' thrown.
        Me.Invoke("ResetContatori", New Object() {pw})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub ResetContatoriAsync(ByVal pw As String)
        ' Calls without a state object, so the completion event reports a UserState of Nothing.
        Me.ResetContatoriAsync(pw, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub ResetContatoriAsync(ByVal pw As String, ByVal userState As Object)
        If (Me.ResetContatoriOperationCompleted Is Nothing) Then
            Me.ResetContatoriOperationCompleted = AddressOf Me.OnResetContatoriOperationCompleted
        End If
        ' The array has a single element, {pw}. The string "ResetContatori" ties this request to
        ' the attributed synchronous method above.
        Me.InvokeAsync("ResetContatori", New Object() {pw}, Me.ResetContatoriOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises ResetContatoriCompleted when there are subscribers; otherwise the outcome is
    ''' discarded.
    ''' </summary>
    Private Sub OnResetContatoriOperationCompleted(ByVal arg As Object)
        If (Not (Me.ResetContatoriCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ResetContatoriCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IscrizioneNewsletter", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub IscrizioneNewsletter(ByVal pw As String, ByVal email As String, ByVal lingua As TipoLingua)
        ' lingua is a TipoLingua value. By default the XML serializer writes an enum by its member
        ' name rather than its number, unless the enum's declaration overrides that.
        Me.Invoke("IscrizioneNewsletter", New Object() {pw, email, lingua})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IscrizioneNewsletterAsync(ByVal pw As String, ByVal email As String, ByVal lingua As TipoLingua)
        ' Passes Nothing as userState, so the completion event cannot tell overlapping
        ' subscriptions apart.
        Me.IscrizioneNewsletterAsync(pw, email, lingua, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IscrizioneNewsletterAsync(ByVal pw As String, ByVal email As String, ByVal lingua As TipoLingua, ByVal userState As Object)
        If (Me.IscrizioneNewsletterOperationCompleted Is Nothing) Then
            Me.IscrizioneNewsletterOperationCompleted = AddressOf Me.OnIscrizioneNewsletterOperationCompleted
        End If
        ' The argument order pw, email, lingua must match the synchronous IscrizioneNewsletter
        ' signature, because InvokeAsync uses that method's parameter list to serialize the array.
        Me.InvokeAsync("IscrizioneNewsletter", New Object() {pw, email, lingua}, Me.IscrizioneNewsletterOperationCompleted, userState)
    End Sub
    
    Private Sub OnIscrizioneNewsletterOperationCompleted(ByVal arg As Object)
        If (Not (Me.IscrizioneNewsletterCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Only the outcome is forwarded, since IscrizioneNewsletter returns nothing.
            RaiseEvent IscrizioneNewsletterCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/RimozioneNewsletter", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub RimozioneNewsletter(ByVal pw As String, ByVal email As String)
        ' Blocking call with two arguments and no result. A fault from the server surfaces as an
        ' exception thrown here.
        Me.Invoke("RimozioneNewsletter", New Object() {pw, email})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub RimozioneNewsletterAsync(ByVal pw As String, ByVal email As String)
        ' Convenience overload that omits the state object.
        Me.RimozioneNewsletterAsync(pw, email, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub RimozioneNewsletterAsync(ByVal pw As String, ByVal email As String, ByVal userState As Object)
        If (Me.RimozioneNewsletterOperationCompleted Is Nothing) Then
            Me.RimozioneNewsletterOperationCompleted = AddressOf Me.OnRimozioneNewsletterOperationCompleted
        End If
        ' Uses the same delegate-reuse pattern as the other operations, keyed to the
        ' RimozioneNewsletter name.
        Me.InvokeAsync("RimozioneNewsletter", New Object() {pw, email}, Me.RimozioneNewsletterOperationCompleted, userState)
    End Sub
    
    Private Sub OnRimozioneNewsletterOperationCompleted(ByVal arg As Object)
        If (Not (Me.RimozioneNewsletterCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A subscriber learns of failure only by checking Error, because nothing is thrown on
            ' this path.
            RaiseEvent RimozioneNewsletterCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsIscrittoNewsletter", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsIscrittoNewsletter(ByVal pw As String, ByVal email As String) As Boolean
        ' Invoke returns an array with the return value first, followed by any ByRef values. This
        ' operation has none, so only index 0 is read.
        Dim results() As Object = Me.Invoke("IsIscrittoNewsletter", New Object() {pw, email})
        ' CType unboxes the Boolean the deserializer produced. A server answer of true becomes
        ' True here.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub IsIscrittoNewsletterAsync(ByVal pw As String, ByVal email As String)
        ' Forwards Nothing as userState, so the result arrives through
        ' IsIscrittoNewsletterCompleted with UserState set to Nothing.
        Me.IsIscrittoNewsletterAsync(pw, email, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IsIscrittoNewsletterAsync(ByVal pw As String, ByVal email As String, ByVal userState As Object)
        If (Me.IsIscrittoNewsletterOperationCompleted Is Nothing) Then
            Me.IsIscrittoNewsletterOperationCompleted = AddressOf Me.OnIsIscrittoNewsletterOperationCompleted
        End If
        ' Sends the same pair of arguments as the synchronous form. The Boolean result reaches the
        ' caller only through the completion event.
        Me.InvokeAsync("IsIscrittoNewsletter", New Object() {pw, email}, Me.IsIscrittoNewsletterOperationCompleted, userState)
    End Sub
    
    Private Sub OnIsIscrittoNewsletterOperationCompleted(ByVal arg As Object)
        If (Not (Me.IsIscrittoNewsletterCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Unlike the no-result operations, this handler passes invokeArgs.Results to
            ' IsIscrittoNewsletterCompletedEventArgs, so subscribers can read the returned
            ' Boolean.
            RaiseEvent IsIscrittoNewsletterCompleted(Me, New IsIscrittoNewsletterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IscrittiNewsletter", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IscrittiNewsletter(ByVal pw As String, ByVal lingua As TipoLingua) As System.Data.DataTable
        ' The DataTable is rebuilt on the client from the response XML, so edits made to it change
        ' only the local copy.
        Dim results() As Object = Me.Invoke("IscrittiNewsletter", New Object() {pw, lingua})
        ' If results(0) is Nothing, CType on a reference type gives Nothing instead of throwing,
        ' so callers should check the table before using it.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub IscrittiNewsletterAsync(ByVal pw As String, ByVal lingua As TipoLingua)
        ' Omits the state object; the table is delivered through IscrittiNewsletterCompleted.
        Me.IscrittiNewsletterAsync(pw, lingua, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IscrittiNewsletterAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal userState As Object)
        If (Me.IscrittiNewsletterOperationCompleted Is Nothing) Then
            Me.IscrittiNewsletterOperationCompleted = AddressOf Me.OnIscrittiNewsletterOperationCompleted
        End If
        ' The array {pw, lingua} follows the synchronous signature, and lingua is serialized the
        ' same way as in the blocking call.
        Me.InvokeAsync("IscrittiNewsletter", New Object() {pw, lingua}, Me.IscrittiNewsletterOperationCompleted, userState)
    End Sub
    
    Private Sub OnIscrittiNewsletterOperationCompleted(ByVal arg As Object)
        If (Not (Me.IscrittiNewsletterCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the whole Results array to IscrittiNewsletterCompletedEventArgs, whose first
            ' element holds the table.
            RaiseEvent IscrittiNewsletterCompleted(Me, New IscrittiNewsletterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/InvioNewsLetter", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub InvioNewsLetter(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String)
        ' Takes four arguments and returns nothing. The order must stay pw, lingua, subject,
        ' linkUrl to match the remote parameters.
        Me.Invoke("InvioNewsLetter", New Object() {pw, lingua, subject, linkUrl})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub InvioNewsLetterAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String)
        ' Passes Nothing as userState through to the full overload.
        Me.InvioNewsLetterAsync(pw, lingua, subject, linkUrl, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub InvioNewsLetterAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String, ByVal userState As Object)
        If (Me.InvioNewsLetterOperationCompleted Is Nothing) Then
            Me.InvioNewsLetterOperationCompleted = AddressOf Me.OnInvioNewsLetterOperationCompleted
        End If
        ' The four values are sent in the same order as in the blocking call, and completion is
        ' reported by InvioNewsLetterCompleted.
        Me.InvokeAsync("InvioNewsLetter", New Object() {pw, lingua, subject, linkUrl}, Me.InvioNewsLetterOperationCompleted, userState)
    End Sub
    
    Private Sub OnInvioNewsLetterOperationCompleted(ByVal arg As Object)
        If (Not (Me.InvioNewsLetterCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises InvioNewsLetterCompleted with only the outcome, since this operation returns
            ' nothing.
            RaiseEvent InvioNewsLetterCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/InvioNewsLetterTest", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub InvioNewsLetterTest(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String, ByVal testEmail As String)
        ' Sends the same four values as InvioNewsLetter and adds testEmail as the fifth and last
        ' element.
        Me.Invoke("InvioNewsLetterTest", New Object() {pw, lingua, subject, linkUrl, testEmail})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub InvioNewsLetterTestAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String, ByVal testEmail As String)
        ' Forwards all five values plus Nothing as the state object.
        Me.InvioNewsLetterTestAsync(pw, lingua, subject, linkUrl, testEmail, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub InvioNewsLetterTestAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String, ByVal testEmail As String, ByVal userState As Object)
        If (Me.InvioNewsLetterTestOperationCompleted Is Nothing) Then
            Me.InvioNewsLetterTestOperationCompleted = AddressOf Me.OnInvioNewsLetterTestOperationCompleted
        End If
        ' The five-element array must keep testEmail last, because it is matched by position to
        ' the synchronous InvioNewsLetterTest.
        Me.InvokeAsync("InvioNewsLetterTest", New Object() {pw, lingua, subject, linkUrl, testEmail}, Me.InvioNewsLetterTestOperationCompleted, userState)
    End Sub
    
    Private Sub OnInvioNewsLetterTestOperationCompleted(ByVal arg As Object)
        If (Not (Me.InvioNewsLetterTestCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' No result is forwarded; a failure shows up only in Error.
            RaiseEvent InvioNewsLetterTestCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ReadHtmlPage", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ReadHtmlPage(ByVal pw As String, ByVal url As String) As String
        ' pw and url are sent to the server, which answers with a single string.
        Dim results() As Object = Me.Invoke("ReadHtmlPage", New Object() {pw, url})
        ' A missing string comes back as Nothing, and CType to String passes Nothing through
        ' unchanged.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub ReadHtmlPageAsync(ByVal pw As String, ByVal url As String)
        ' Omits the state object; the page text then arrives through ReadHtmlPageCompleted.
        Me.ReadHtmlPageAsync(pw, url, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub ReadHtmlPageAsync(ByVal pw As String, ByVal url As String, ByVal userState As Object)
        If (Me.ReadHtmlPageOperationCompleted Is Nothing) Then
            Me.ReadHtmlPageOperationCompleted = AddressOf Me.OnReadHtmlPageOperationCompleted
        End If
        ' Both arguments are passed in the same order as in the blocking ReadHtmlPage.
        Me.InvokeAsync("ReadHtmlPage", New Object() {pw, url}, Me.ReadHtmlPageOperationCompleted, userState)
    End Sub
    
    Private Sub OnReadHtmlPageOperationCompleted(ByVal arg As Object)
        If (Not (Me.ReadHtmlPageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' ReadHtmlPageCompletedEventArgs receives the Results array, whose first element is
            ' the returned string.
            RaiseEvent ReadHtmlPageCompleted(Me, New ReadHtmlPageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteFormNewsletterDaElenco", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub DeleteFormNewsletterDaElenco(ByVal pw As String, ByVal elenco() As String)
        ' The whole elenco array travels in one request, so its length directly sets the size of
        ' the message. The call returns nothing.
        Me.Invoke("DeleteFormNewsletterDaElenco", New Object() {pw, elenco})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DeleteFormNewsletterDaElencoAsync(ByVal pw As String, ByVal elenco() As String)
        ' Passes the array reference unchanged, with Nothing as userState.
        Me.DeleteFormNewsletterDaElencoAsync(pw, elenco, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DeleteFormNewsletterDaElencoAsync(ByVal pw As String, ByVal elenco() As String, ByVal userState As Object)
        If (Me.DeleteFormNewsletterDaElencoOperationCompleted Is Nothing) Then
            Me.DeleteFormNewsletterDaElencoOperationCompleted = AddressOf Me.OnDeleteFormNewsletterDaElencoOperationCompleted
        End If
        ' elenco is stored in the argument array as one element, not expanded, so the remote side
        ' receives a single array parameter.
        Me.InvokeAsync("DeleteFormNewsletterDaElenco", New Object() {pw, elenco}, Me.DeleteFormNewsletterDaElencoOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteFormNewsletterDaElencoOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteFormNewsletterDaElencoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises DeleteFormNewsletterDaElencoCompleted with only Error, Cancelled and
            ' UserState.
            RaiseEvent DeleteFormNewsletterDaElencoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetIscrizioneNewsletterCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub SetIscrizioneNewsletterCliente(ByVal pw As String, ByVal clienteID As Integer, ByVal iscritto As Boolean)
        ' Sends a client id and a Boolean flag. For example, (pw, 12, False) sends clienteID 12
        ' and iscritto False, and nothing is returned.
        Me.Invoke("SetIscrizioneNewsletterCliente", New Object() {pw, clienteID, iscritto})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SetIscrizioneNewsletterClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal iscritto As Boolean)
        ' Passes Nothing as the state object to the full overload.
        Me.SetIscrizioneNewsletterClienteAsync(pw, clienteID, iscritto, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SetIscrizioneNewsletterClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal iscritto As Boolean, ByVal userState As Object)
        If (Me.SetIscrizioneNewsletterClienteOperationCompleted Is Nothing) Then
            Me.SetIscrizioneNewsletterClienteOperationCompleted = AddressOf Me.OnSetIscrizioneNewsletterClienteOperationCompleted
        End If
        ' The order pw, clienteID, iscritto must match the synchronous
        ' SetIscrizioneNewsletterCliente method.
        Me.InvokeAsync("SetIscrizioneNewsletterCliente", New Object() {pw, clienteID, iscritto}, Me.SetIscrizioneNewsletterClienteOperationCompleted, userState)
    End Sub
    
    Private Sub OnSetIscrizioneNewsletterClienteOperationCompleted(ByVal arg As Object)
        If (Not (Me.SetIscrizioneNewsletterClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Void operation, so the subscriber gets only the outcome.
            RaiseEvent SetIscrizioneNewsletterClienteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsClienteNewsletter", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsClienteNewsletter(ByVal pw As String, ByVal clienteID As Integer) As Boolean
        ' Asks the server about one client id, and the single return value is read from index 0.
        Dim results() As Object = Me.Invoke("IsClienteNewsletter", New Object() {pw, clienteID})
        ' Unboxes the deserialized Boolean for the caller.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub IsClienteNewsletterAsync(ByVal pw As String, ByVal clienteID As Integer)
        ' Omits the state object; the answer arrives through IsClienteNewsletterCompleted.
        Me.IsClienteNewsletterAsync(pw, clienteID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IsClienteNewsletterAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.IsClienteNewsletterOperationCompleted Is Nothing) Then
            Me.IsClienteNewsletterOperationCompleted = AddressOf Me.OnIsClienteNewsletterOperationCompleted
        End If
        ' Uses the same two arguments as the blocking form and binds the handler lazily.
        Me.InvokeAsync("IsClienteNewsletter", New Object() {pw, clienteID}, Me.IsClienteNewsletterOperationCompleted, userState)
    End Sub
    
    Private Sub OnIsClienteNewsletterOperationCompleted(ByVal arg As Object)
        If (Not (Me.IsClienteNewsletterCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes Results to IsClienteNewsletterCompletedEventArgs so the Boolean answer can be
            ' read by subscribers.
            RaiseEvent IsClienteNewsletterCompleted(Me, New IsClienteNewsletterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ElencoDestinatariSms", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ElencoDestinatariSms(ByVal pw As String, ByVal lingua As TipoLingua) As System.Data.DataTable
        ' Filters by lingua on the remote side and returns a DataTable that is rebuilt locally
        ' from the response.
        Dim results() As Object = Me.Invoke("ElencoDestinatariSms", New Object() {pw, lingua})
        ' Gives Nothing without throwing if the server returns no table.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub ElencoDestinatariSmsAsync(ByVal pw As String, ByVal lingua As TipoLingua)
        Me.ElencoDestinatariSmsAsync(pw, lingua, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub ElencoDestinatariSmsAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal userState As Object)
        If (Me.ElencoDestinatariSmsOperationCompleted Is Nothing) Then
            Me.ElencoDestinatariSmsOperationCompleted = AddressOf Me.OnElencoDestinatariSmsOperationCompleted
        End If
        ' Sends {pw, lingua}, the same order as the synchronous call.
        Me.InvokeAsync("ElencoDestinatariSms", New Object() {pw, lingua}, Me.ElencoDestinatariSmsOperationCompleted, userState)
    End Sub
    
    Private Sub OnElencoDestinatariSmsOperationCompleted(ByVal arg As Object)
        If (Not (Me.ElencoDestinatariSmsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' ElencoDestinatariSmsCompletedEventArgs receives the raw Results array, with the
            ' table at index 0.
            RaiseEvent ElencoDestinatariSmsCompleted(Me, New ElencoDestinatariSmsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddSms", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddSms(ByVal pw As String, ByVal smsID As String, ByVal numDestinatari As Integer, ByVal testoMessaggio As String, ByVal smsInviati As Integer, ByVal numSmsConcatenati As Integer) As Integer
        ' Six values are sent by position, so a mistake in order between the three Integer
        ' parameters (numDestinatari, smsInviati, numSmsConcatenati) would not be caught by type
        ' checks. The Integer result is read from results(0).
        Dim results() As Object = Me.Invoke("AddSms", New Object() {pw, smsID, numDestinatari, testoMessaggio, smsInviati, numSmsConcatenati})
        ' Unboxes the server's Integer answer; CType does not change its value.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddSmsAsync(ByVal pw As String, ByVal smsID As String, ByVal numDestinatari As Integer, ByVal testoMessaggio As String, ByVal smsInviati As Integer, ByVal numSmsConcatenati As Integer)
        ' Forwards all six values plus Nothing as the state object.
        Me.AddSmsAsync(pw, smsID, numDestinatari, testoMessaggio, smsInviati, numSmsConcatenati, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddSmsAsync(ByVal pw As String, ByVal smsID As String, ByVal numDestinatari As Integer, ByVal testoMessaggio As String, ByVal smsInviati As Integer, ByVal numSmsConcatenati As Integer, ByVal userState As Object)
        If (Me.AddSmsOperationCompleted Is Nothing) Then
            Me.AddSmsOperationCompleted = AddressOf Me.OnAddSmsOperationCompleted
        End If
        ' The order of the three Integers must match the blocking AddSms exactly, because they all
        ' serialize as the same type.
        Me.InvokeAsync("AddSms", New Object() {pw, smsID, numDestinatari, testoMessaggio, smsInviati, numSmsConcatenati}, Me.AddSmsOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddSmsOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddSmsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes Results to AddSmsCompletedEventArgs so the returned Integer can be read.
            RaiseEvent AddSmsCompleted(Me, New AddSmsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddFaq", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddFaq(ByVal pw As String, ByVal prodotto As Integer, ByVal tipo As Integer, ByVal versioneSw As String, ByVal domanda As String, ByVal risposta As String, ByVal privato As Boolean, ByVal lingua As Integer) As Integer
        ' Eight values go by position. Here lingua is an Integer rather than a TipoLingua, so it
        ' is sent as a number.
        Dim results() As Object = Me.Invoke("AddFaq", New Object() {pw, prodotto, tipo, versioneSw, domanda, risposta, privato, lingua})
        ' Returns the Integer the server answered with, taken from index 0.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddFaqAsync(ByVal pw As String, ByVal prodotto As Integer, ByVal tipo As Integer, ByVal versioneSw As String, ByVal domanda As String, ByVal risposta As String, ByVal privato As Boolean, ByVal lingua As Integer)
        ' Forwards the eight values with Nothing as userState.
        Me.AddFaqAsync(pw, prodotto, tipo, versioneSw, domanda, risposta, privato, lingua, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddFaqAsync(ByVal pw As String, ByVal prodotto As Integer, ByVal tipo As Integer, ByVal versioneSw As String, ByVal domanda As String, ByVal risposta As String, ByVal privato As Boolean, ByVal lingua As Integer, ByVal userState As Object)
        If (Me.AddFaqOperationCompleted Is Nothing) Then
            Me.AddFaqOperationCompleted = AddressOf Me.OnAddFaqOperationCompleted
        End If
        ' The array must follow the blocking AddFaq order, in which prodotto and tipo are adjacent
        ' Integers and are easy to swap unnoticed.
        Me.InvokeAsync("AddFaq", New Object() {pw, prodotto, tipo, versioneSw, domanda, risposta, privato, lingua}, Me.AddFaqOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddFaqOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddFaqCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes Results to AddFaqCompletedEventArgs for the returned Integer.
            RaiseEvent AddFaqCompleted(Me, New AddFaqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateFaq", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateFaq(ByVal pw As String, ByVal id As Integer, ByVal prodottoID As Integer, ByVal data As Date, ByVal tipo As Integer, ByVal versione As String, ByVal domanda As String, ByVal risposta As String, ByVal privato As Boolean, ByVal lingua As Integer) As Integer
        ' Ten values are sent by position, including data as a Date serialized by the XML
        ' serializer. id, prodottoID, tipo and lingua are all Integers, so their order must match
        ' the signature exactly.
        Dim results() As Object = Me.Invoke("UpdateFaq", New Object() {pw, id, prodottoID, data, tipo, versione, domanda, risposta, privato, lingua})
        ' Returns the Integer read from index 0 of the response.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub UpdateFaqAsync(ByVal pw As String, ByVal id As Integer, ByVal prodottoID As Integer, ByVal data As Date, ByVal tipo As Integer, ByVal versione As String, ByVal domanda As String, ByVal risposta As String, ByVal privato As Boolean, ByVal lingua As Integer)
        ' Adds Nothing as userState and forwards the ten values in the same order as the blocking
        ' UpdateFaq.
        Me.UpdateFaqAsync(pw, id, prodottoID, data, tipo, versione, domanda, risposta, privato, lingua, Nothing)
    End Sub
    
End Class
