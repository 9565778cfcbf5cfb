' Client-side SOAP calls to a set of remote web-service operations for tickets, feedback, software
' data, contact requests and collaborator tables. Each operation has a blocking member, an async
' overload without userState and an async overload with userState; TicketMainUpdate shows only its
' two async overloads. The blocking member hands its arguments to the base class's Invoke and
' casts element 0 of the returned array. The async overload builds the same argument array, stores
' a callback delegate in a per-operation field on first use, and passes both to InvokeAsync. When
' the call finishes, the callback wraps the InvokeCompletedEventArgs in an operation-specific args
' object and raises the matching Completed event, but only if a handler is attached.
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
    Public Overloads Sub TicketMainUpdateAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal oggetto As String, ByVal idProdotto As Integer, ByVal versioneSW As String, ByVal tipo As Integer, ByVal stato As Integer)
        ' Forwarding Nothing as userState leaves the completion's UserState empty, so handlers
        ' cannot tell apart several concurrent calls made through this overload.
        Me.TicketMainUpdateAsync(pw, idTicket, oggetto, idProdotto, versioneSW, tipo, stato, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub TicketMainUpdateAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal oggetto As String, ByVal idProdotto As Integer, ByVal versioneSW As String, ByVal tipo As Integer, ByVal stato As Integer, ByVal userState As Object)
        ' The callback delegate is created only on the first async call and cached in
        ' TicketMainUpdateOperationCompleted, so later calls reuse the same delegate instead of
        ' allocating a new one each time.
        If (Me.TicketMainUpdateOperationCompleted Is Nothing) Then
            Me.TicketMainUpdateOperationCompleted = AddressOf Me.OnTicketMainUpdateOperationCompleted
        End If
        ' InvokeAsync finds the SOAP mapping by the operation name string, so the string must
        ' match the TicketMainUpdate method name exactly. The array must list pw, idTicket,
        ' oggetto, idProdotto, versioneSW, tipo, stato in that parameter order. The base class
        ' rejects a non-Nothing userState that a pending call is already using.
        Me.InvokeAsync("TicketMainUpdate", New Object() {pw, idTicket, oggetto, idProdotto, versioneSW, tipo, stato}, Me.TicketMainUpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the queued request completes, on the synchronization context the base class
    ''' captured when InvokeAsync was called, so UI handlers can touch controls directly.
    ''' </summary>
    Private Sub OnTicketMainUpdateOperationCompleted(ByVal arg As Object)
        ' TicketMainUpdateCompletedEvent is the delegate field behind the
        ' TicketMainUpdateCompleted event. When nobody has subscribed it is Nothing, and the
        ' outcome, including any error, is dropped without building event args.
        If (Not (Me.TicketMainUpdateCompletedEvent) Is Nothing) Then
            ' The base class passes its completion data as a plain Object, so it has to be cast
            ' back before its fields can be read.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied unchanged into the typed args. On
            ' failure, Error carries the exception instead of a usable return value, so
            ' subscribers should check Error before reading the result.
            RaiseEvent TicketMainUpdateCompleted(Me, New TicketMainUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketDetailUpdate", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TicketDetailUpdate(ByVal pw As String, ByVal idDetail As Integer, ByVal testo As String) As Integer
        ' Invoke serializes the three arguments as child elements of a wrapped, literal
        ' TicketDetailUpdate request and blocks until the response arrives. It returns the return
        ' value followed by any out parameters; a SOAP fault surfaces as an exception thrown from
        ' this call.
        Dim results() As Object = Me.Invoke("TicketDetailUpdate", New Object() {pw, idDetail, testo})
        ' Element 0 holds the Integer return value; if it were Nothing, CType would turn it into 0
        ' rather than fail.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub TicketDetailUpdateAsync(ByVal pw As String, ByVal idDetail As Integer, ByVal testo As String)
        ' Sends the same request as the four-argument overload, without caller state to correlate
        ' the completion.
        Me.TicketDetailUpdateAsync(pw, idDetail, testo, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub TicketDetailUpdateAsync(ByVal pw As String, ByVal idDetail As Integer, ByVal testo As String, ByVal userState As Object)
        ' Same lazy caching as for TicketMainUpdate, but through the separate
        ' TicketDetailUpdateOperationCompleted field, so each operation routes its completions to
        ' its own handler.
        If (Me.TicketDetailUpdateOperationCompleted Is Nothing) Then
            Me.TicketDetailUpdateOperationCompleted = AddressOf Me.OnTicketDetailUpdateOperationCompleted
        End If
        ' This argument array mirrors the one built by the synchronous TicketDetailUpdate, so both
        ' paths send an identical request body.
        Me.InvokeAsync("TicketDetailUpdate", New Object() {pw, idDetail, testo}, Me.TicketDetailUpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnTicketDetailUpdateOperationCompleted(ByVal arg As Object)
        ' Skips all work when the TicketDetailUpdateCompleted event has no subscribers.
        If (Not (Me.TicketDetailUpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The outcome reaches the caller only through this event; the async overloads
            ' themselves return nothing.
            RaiseEvent TicketDetailUpdateCompleted(Me, New TicketDetailUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketDetailDelete", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TicketDetailDelete(ByVal pw As String, ByVal detailID As Integer) As Integer
        ' Two arguments, pw then detailID; swapping them in the array would send the ID where the
        ' server expects pw.
        Dim results() As Object = Me.Invoke("TicketDetailDelete", New Object() {pw, detailID})
        ' The Integer result is cast from element 0 exactly as in TicketDetailUpdate.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub TicketDetailDeleteAsync(ByVal pw As String, ByVal detailID As Integer)
        ' Omitting userState means a single outstanding delete cannot be identified in the
        ' completion handler by its state object.
        Me.TicketDetailDeleteAsync(pw, detailID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub TicketDetailDeleteAsync(ByVal pw As String, ByVal detailID As Integer, ByVal userState As Object)
        ' TicketDetailDeleteOperationCompleted is filled once and kept for the lifetime of this
        ' proxy instance.
        If (Me.TicketDetailDeleteOperationCompleted Is Nothing) Then
            Me.TicketDetailDeleteOperationCompleted = AddressOf Me.OnTicketDetailDeleteOperationCompleted
        End If
        ' The request runs in the background; this call returns before the server responds.
        Me.InvokeAsync("TicketDetailDelete", New Object() {pw, detailID}, Me.TicketDetailDeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnTicketDetailDeleteOperationCompleted(ByVal arg As Object)
        ' No subscriber means no event args are built and nothing is reported.
        If (Not (Me.TicketDetailDeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' TicketDetailDeleteCompletedEventArgs receives the raw Results array, from which its
            ' typed result is taken.
            RaiseEvent TicketDetailDeleteCompleted(Me, New TicketDetailDeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddFeedback", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddFeedback(ByVal pw As String, ByVal softwareRating As Byte, ByVal assistanceRating As Byte, ByVal manualsRating As Byte, ByVal otherRating As Byte, ByVal globalRating As Byte, ByVal softwareImprove As String, ByVal softwareDevelope As String, ByVal notes As String, ByVal userID As Integer) As Integer
        ' Ten values go out in declared order. Each rating is a Byte, so the caller cannot pass
        ' values outside 0 to 255, and the XmlSerializer writes them as unsigned bytes.
        Dim results() As Object = Me.Invoke("AddFeedback", New Object() {pw, softwareRating, assistanceRating, manualsRating, otherRating, globalRating, softwareImprove, softwareDevelope, notes, userID})
        ' The Integer returned by AddFeedback is taken from element 0.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddFeedbackAsync(ByVal pw As String, ByVal softwareRating As Byte, ByVal assistanceRating As Byte, ByVal manualsRating As Byte, ByVal otherRating As Byte, ByVal globalRating As Byte, ByVal softwareImprove As String, ByVal softwareDevelope As String, ByVal notes As String, ByVal userID As Integer)
        ' Forwards all ten arguments unchanged and adds Nothing as userState.
        Me.AddFeedbackAsync(pw, softwareRating, assistanceRating, manualsRating, otherRating, globalRating, softwareImprove, softwareDevelope, notes, userID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddFeedbackAsync(ByVal pw As String, ByVal softwareRating As Byte, ByVal assistanceRating As Byte, ByVal manualsRating As Byte, ByVal otherRating As Byte, ByVal globalRating As Byte, ByVal softwareImprove As String, ByVal softwareDevelope As String, ByVal notes As String, ByVal userID As Integer, ByVal userState As Object)
        ' Lazily binds OnAddFeedbackOperationCompleted to the cached AddFeedbackOperationCompleted
        ' field.
        If (Me.AddFeedbackOperationCompleted Is Nothing) Then
            Me.AddFeedbackOperationCompleted = AddressOf Me.OnAddFeedbackOperationCompleted
        End If
        ' The argument array must stay identical in count and order to the one in AddFeedback, or
        ' the async request would not match the operation's parameter mapping.
        Me.InvokeAsync("AddFeedback", New Object() {pw, softwareRating, assistanceRating, manualsRating, otherRating, globalRating, softwareImprove, softwareDevelope, notes, userID}, Me.AddFeedbackOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddFeedbackOperationCompleted(ByVal arg As Object)
        ' AddFeedbackCompletedEvent is Nothing until a handler is added with AddHandler or through
        ' a WithEvents field.
        If (Not (Me.AddFeedbackCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the four completion values in AddFeedbackCompletedEventArgs before raising the
            ' event.
            RaiseEvent AddFeedbackCompleted(Me, New AddFeedbackCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetFeedbackPrivato", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function SetFeedbackPrivato(ByVal pw As String, ByVal feedbackID As Integer) As Integer
        ' Sends pw and feedbackID to the SetFeedbackPrivato operation and waits for its Integer
        ' reply.
        Dim results() As Object = Me.Invoke("SetFeedbackPrivato", New Object() {pw, feedbackID})
        ' As in the other Integer-returning calls, a Nothing element would convert to 0.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub SetFeedbackPrivatoAsync(ByVal pw As String, ByVal feedbackID As Integer)
        ' Delegates to the three-argument overload with no state object.
        Me.SetFeedbackPrivatoAsync(pw, feedbackID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SetFeedbackPrivatoAsync(ByVal pw As String, ByVal feedbackID As Integer, ByVal userState As Object)
        ' The field test runs on every call, so only the first async call of this operation
        ' creates the callback.
        If (Me.SetFeedbackPrivatoOperationCompleted Is Nothing) Then
            Me.SetFeedbackPrivatoOperationCompleted = AddressOf Me.OnSetFeedbackPrivatoOperationCompleted
        End If
        ' On completion, InvokeAsync calls the cached delegate, which leads to
        ' OnSetFeedbackPrivatoOperationCompleted.
        Me.InvokeAsync("SetFeedbackPrivato", New Object() {pw, feedbackID}, Me.SetFeedbackPrivatoOperationCompleted, userState)
    End Sub
    
    Private Sub OnSetFeedbackPrivatoOperationCompleted(ByVal arg As Object)
        ' Guards against raising an event that has no handler.
        If (Not (Me.SetFeedbackPrivatoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Completion data is passed through unchanged in SetFeedbackPrivatoCompletedEventArgs.
            RaiseEvent SetFeedbackPrivatoCompleted(Me, New SetFeedbackPrivatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDatiProgrammi", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDatiProgrammi() As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> DatiSoftware()
        ' New Object(-1) {} is a zero-length array, because this operation takes no parameters and
        ' its request wrapper element has no children.
        Dim results() As Object = Me.Invoke("GetDatiProgrammi", New Object(-1) {})
        ' The return attribute declares its items with IsNullable false, so the XmlSerializer does
        ' not expect nil entries in the DatiSoftware list. The whole array is cast in one step.
        Return CType(results(0),DatiSoftware())
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetDatiProgrammiAsync()
        ' The only argument in this request is the state object, which here is Nothing.
        Me.GetDatiProgrammiAsync(Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetDatiProgrammiAsync(ByVal userState As Object)
        ' Sets up GetDatiProgrammiOperationCompleted on first use, like the other async
        ' operations.
        If (Me.GetDatiProgrammiOperationCompleted Is Nothing) Then
            Me.GetDatiProgrammiOperationCompleted = AddressOf Me.OnGetDatiProgrammiOperationCompleted
        End If
        ' The same empty argument array as the synchronous call, since the operation has no
        ' inputs.
        Me.InvokeAsync("GetDatiProgrammi", New Object(-1) {}, Me.GetDatiProgrammiOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetDatiProgrammiOperationCompleted(ByVal arg As Object)
        ' Returns without work when the GetDatiProgrammiCompleted event has no subscriber.
        If (Not (Me.GetDatiProgrammiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' GetDatiProgrammiCompletedEventArgs receives Results, from which the DatiSoftware
            ' array is read.
            RaiseEvent GetDatiProgrammiCompleted(Me, New GetDatiProgrammiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/NotificaDatiAccount", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub NotificaDatiAccount(ByVal pw As String, ByVal sendPassportFile As Boolean)
        ' A Sub with no return value, so the array returned by Invoke is discarded. A fault still
        ' surfaces as an exception.
        Me.Invoke("NotificaDatiAccount", New Object() {pw, sendPassportFile})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub NotificaDatiAccountAsync(ByVal pw As String, ByVal sendPassportFile As Boolean)
        ' Forwards pw and sendPassportFile with no correlation state.
        Me.NotificaDatiAccountAsync(pw, sendPassportFile, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub NotificaDatiAccountAsync(ByVal pw As String, ByVal sendPassportFile As Boolean, ByVal userState As Object)
        ' Caches the callback in NotificaDatiAccountOperationCompleted on the first async call.
        If (Me.NotificaDatiAccountOperationCompleted Is Nothing) Then
            Me.NotificaDatiAccountOperationCompleted = AddressOf Me.OnNotificaDatiAccountOperationCompleted
        End If
        ' The Boolean is boxed into the array and serialized as an XML boolean element.
        Me.InvokeAsync("NotificaDatiAccount", New Object() {pw, sendPassportFile}, Me.NotificaDatiAccountOperationCompleted, userState)
    End Sub
    
    Private Sub OnNotificaDatiAccountOperationCompleted(ByVal arg As Object)
        ' Checks the backing field of NotificaDatiAccountCompleted before raising it.
        If (Not (Me.NotificaDatiAccountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' With no result to carry, the plain AsyncCompletedEventArgs is used; it holds only
            ' Error, Cancelled and UserState, and invokeArgs.Results is ignored.
            RaiseEvent NotificaDatiAccountCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetVersioneAutoupdate", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetVersioneAutoupdate() As DatiSoftware
        ' Takes no arguments, so the request carries an empty parameter array.
        Dim results() As Object = Me.Invoke("GetVersioneAutoupdate", New Object(-1) {})
        ' A single DatiSoftware object, not an array. If element 0 is Nothing, the cast yields
        ' Nothing, so callers should test the value before reading its members.
        Return CType(results(0),DatiSoftware)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetVersioneAutoupdateAsync()
        ' No parameters apart from the state object, which is Nothing here.
        Me.GetVersioneAutoupdateAsync(Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetVersioneAutoupdateAsync(ByVal userState As Object)
        ' Lazily stores the delegate for OnGetVersioneAutoupdateOperationCompleted.
        If (Me.GetVersioneAutoupdateOperationCompleted Is Nothing) Then
            Me.GetVersioneAutoupdateOperationCompleted = AddressOf Me.OnGetVersioneAutoupdateOperationCompleted
        End If
        ' Starts the background request with an empty argument array and the cached callback.
        Me.InvokeAsync("GetVersioneAutoupdate", New Object(-1) {}, Me.GetVersioneAutoupdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetVersioneAutoupdateOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when the GetVersioneAutoupdateCompleted event has no subscriber.
        If (Not (Me.GetVersioneAutoupdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' GetVersioneAutoupdateCompletedEventArgs receives the Results array holding the
            ' single DatiSoftware.
            RaiseEvent GetVersioneAutoupdateCompleted(Me, New GetVersioneAutoupdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsSoftwareScaricabile", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsSoftwareScaricabile(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer) As Boolean
        ' Sends pw, clienteID and softwareID in that order and waits for a Boolean answer.
        Dim results() As Object = Me.Invoke("IsSoftwareScaricabile", New Object() {pw, clienteID, softwareID})
        ' Element 0 is cast to Boolean; if it were Nothing, the cast would yield False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub IsSoftwareScaricabileAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer)
        ' Adds Nothing as userState and forwards to the four-argument overload.
        Me.IsSoftwareScaricabileAsync(pw, clienteID, softwareID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub IsSoftwareScaricabileAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal userState As Object)
        ' Caches IsSoftwareScaricabileOperationCompleted on first use.
        If (Me.IsSoftwareScaricabileOperationCompleted Is Nothing) Then
            Me.IsSoftwareScaricabileOperationCompleted = AddressOf Me.OnIsSoftwareScaricabileOperationCompleted
        End If
        ' Same three-element array as the synchronous call, now run in the background.
        Me.InvokeAsync("IsSoftwareScaricabile", New Object() {pw, clienteID, softwareID}, Me.IsSoftwareScaricabileOperationCompleted, userState)
    End Sub
    
    Private Sub OnIsSoftwareScaricabileOperationCompleted(ByVal arg As Object)
        ' Returns early when the IsSoftwareScaricabileCompleted event has no handlers.
        If (Not (Me.IsSoftwareScaricabileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean result reaches subscribers through
            ' IsSoftwareScaricabileCompletedEventArgs.
            RaiseEvent IsSoftwareScaricabileCompleted(Me, New IsSoftwareScaricabileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetEmailsIta", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetEmailsIta(ByVal pw As String) As String
        ' The only input is pw; the reply is a single string.
        Dim results() As Object = Me.Invoke("GetEmailsIta", New Object() {pw})
        ' A Nothing element stays Nothing after the cast, so callers must handle a missing string.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetEmailsItaAsync(ByVal pw As String)
        ' Starts GetEmailsIta in the background with no state object.
        Me.GetEmailsItaAsync(pw, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetEmailsItaAsync(ByVal pw As String, ByVal userState As Object)
        ' The callback for GetEmailsIta is created once and then reused.
        If (Me.GetEmailsItaOperationCompleted Is Nothing) Then
            Me.GetEmailsItaOperationCompleted = AddressOf Me.OnGetEmailsItaOperationCompleted
        End If
        ' The one-element array carries pw only.
        Me.InvokeAsync("GetEmailsIta", New Object() {pw}, Me.GetEmailsItaOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetEmailsItaOperationCompleted(ByVal arg As Object)
        ' Guards against raising GetEmailsItaCompleted without subscribers.
        If (Not (Me.GetEmailsItaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The string result is carried by GetEmailsItaCompletedEventArgs.
            RaiseEvent GetEmailsItaCompleted(Me, New GetEmailsItaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetRecapitiLingua", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetRecapitiLingua(ByVal pw As String, ByVal lingua As TipoLingua) As System.Data.DataTable
        ' The TipoLingua value is serialized by the XmlSerializer as its member name. A value that
        ' is not a defined member of the enum makes serialization fail before the request is sent.
        Dim results() As Object = Me.Invoke("GetRecapitiLingua", New Object() {pw, lingua})
        ' The response is deserialized into a DataTable; a Nothing element stays Nothing after the
        ' cast.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetRecapitiLinguaAsync(ByVal pw As String, ByVal lingua As TipoLingua)
        ' Forwards pw and lingua with Nothing as userState.
        Me.GetRecapitiLinguaAsync(pw, lingua, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetRecapitiLinguaAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal userState As Object)
        ' Stores the delegate for OnGetRecapitiLinguaOperationCompleted on the first async call.
        If (Me.GetRecapitiLinguaOperationCompleted Is Nothing) Then
            Me.GetRecapitiLinguaOperationCompleted = AddressOf Me.OnGetRecapitiLinguaOperationCompleted
        End If
        ' The enum is boxed into the array in second position, matching the parameter order of
        ' GetRecapitiLingua.
        Me.InvokeAsync("GetRecapitiLingua", New Object() {pw, lingua}, Me.GetRecapitiLinguaOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetRecapitiLinguaOperationCompleted(ByVal arg As Object)
        ' Skips the event when no handler is attached.
        If (Not (Me.GetRecapitiLinguaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The DataTable reaches subscribers through GetRecapitiLinguaCompletedEventArgs.
            RaiseEvent GetRecapitiLinguaCompleted(Me, New GetRecapitiLinguaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SendContact", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub SendContact(ByVal pw As String, ByVal dormetoEmail As String, ByVal nome As String, ByVal email As String, ByVal oggetto As String, ByVal contattoTel As Boolean, ByVal telefono As String, ByVal orario As String)
        ' Eight values in fixed order, from pw through orario. The reply is discarded because the
        ' operation returns nothing.
        Me.Invoke("SendContact", New Object() {pw, dormetoEmail, nome, email, oggetto, contattoTel, telefono, orario})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SendContactAsync(ByVal pw As String, ByVal dormetoEmail As String, ByVal nome As String, ByVal email As String, ByVal oggetto As String, ByVal contattoTel As Boolean, ByVal telefono As String, ByVal orario As String)
        ' Forwards all eight arguments and adds Nothing as userState.
        Me.SendContactAsync(pw, dormetoEmail, nome, email, oggetto, contattoTel, telefono, orario, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SendContactAsync(ByVal pw As String, ByVal dormetoEmail As String, ByVal nome As String, ByVal email As String, ByVal oggetto As String, ByVal contattoTel As Boolean, ByVal telefono As String, ByVal orario As String, ByVal userState As Object)
        ' SendContactOperationCompleted is filled on first use and reused afterwards.
        If (Me.SendContactOperationCompleted Is Nothing) Then
            Me.SendContactOperationCompleted = AddressOf Me.OnSendContactOperationCompleted
        End If
        ' Must keep the same eight-element order as SendContact, because the array is matched to
        ' parameters by position.
        Me.InvokeAsync("SendContact", New Object() {pw, dormetoEmail, nome, email, oggetto, contattoTel, telefono, orario}, Me.SendContactOperationCompleted, userState)
    End Sub
    
    Private Sub OnSendContactOperationCompleted(ByVal arg As Object)
        ' Returns without work when the SendContactCompleted event has no subscribers.
        If (Not (Me.SendContactCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Like NotificaDatiAccount, this uses AsyncCompletedEventArgs because there is no
            ' result to return.
            RaiseEvent SendContactCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetElencoCollaboratori", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetElencoCollaboratori(ByVal pw As String) As System.Data.DataTable
        ' Fetches a table for pw alone and blocks until it arrives.
        Dim results() As Object = Me.Invoke("GetElencoCollaboratori", New Object() {pw})
        ' The DataTable is read from element 0 and may be Nothing.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetElencoCollaboratoriAsync(ByVal pw As String)
        ' Starts the request with no correlation state.
        Me.GetElencoCollaboratoriAsync(pw, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetElencoCollaboratoriAsync(ByVal pw As String, ByVal userState As Object)
        ' Lazily creates the callback for GetElencoCollaboratori.
        If (Me.GetElencoCollaboratoriOperationCompleted Is Nothing) Then
            Me.GetElencoCollaboratoriOperationCompleted = AddressOf Me.OnGetElencoCollaboratoriOperationCompleted
        End If
        ' Runs in the background; the table arrives through the GetElencoCollaboratoriCompleted
        ' event.
        Me.InvokeAsync("GetElencoCollaboratori", New Object() {pw}, Me.GetElencoCollaboratoriOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetElencoCollaboratoriOperationCompleted(ByVal arg As Object)
        ' The event is raised only when it has at least one handler.
        If (Not (Me.GetElencoCollaboratoriCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' GetElencoCollaboratoriCompletedEventArgs receives the Results array holding the
            ' DataTable.
            RaiseEvent GetElencoCollaboratoriCompleted(Me, New GetElencoCollaboratoriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetElencoCollaboratoriPerTipo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetElencoCollaboratoriPerTipo(ByVal pw As String, ByVal tipo As Integer) As System.Data.DataTable
        ' Adds an Integer tipo after pw; otherwise the call works like GetElencoCollaboratori.
        Dim results() As Object = Me.Invoke("GetElencoCollaboratoriPerTipo", New Object() {pw, tipo})
        ' The DataTable from element 0 is cast directly.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetElencoCollaboratoriPerTipoAsync(ByVal pw As String, ByVal tipo As Integer)
        ' Forwards pw and tipo with Nothing as userState.
        Me.GetElencoCollaboratoriPerTipoAsync(pw, tipo, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetElencoCollaboratoriPerTipoAsync(ByVal pw As String, ByVal tipo As Integer, ByVal userState As Object)
        ' Caches GetElencoCollaboratoriPerTipoOperationCompleted on the first async call.
        If (Me.GetElencoCollaboratoriPerTipoOperationCompleted Is Nothing) Then
            Me.GetElencoCollaboratoriPerTipoOperationCompleted = AddressOf Me.OnGetElencoCollaboratoriPerTipoOperationCompleted
        End If
        ' The array order pw, tipo matches the synchronous method's parameters.
        Me.InvokeAsync("GetElencoCollaboratoriPerTipo", New Object() {pw, tipo}, Me.GetElencoCollaboratoriPerTipoOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetElencoCollaboratoriPerTipoOperationCompleted(ByVal arg As Object)
        ' Checks for subscribers before building the args.
        If (Not (Me.GetElencoCollaboratoriPerTipoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args wrap Results for the DataTable.
            RaiseEvent GetElencoCollaboratoriPerTipoCompleted(Me, New GetElencoCollaboratoriPerTipoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDatiCollaboratori", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDatiCollaboratori(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore) As System.Data.DataTable
        ' tipo is a TipoTabellaCollaboratore, serialized as an enum name, so it must be a defined
        ' member of that enum.
        Dim results() As Object = Me.Invoke("GetDatiCollaboratori", New Object() {pw, idCollab, tipo})
        ' Element 0 is cast to DataTable and may be Nothing.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetDatiCollaboratoriAsync(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore)
        ' Forwards idCollab and tipo unchanged with no state object.
        Me.GetDatiCollaboratoriAsync(pw, idCollab, tipo, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetDatiCollaboratoriAsync(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore, ByVal userState As Object)
        ' Creates the delegate for OnGetDatiCollaboratoriOperationCompleted once.
        If (Me.GetDatiCollaboratoriOperationCompleted Is Nothing) Then
            Me.GetDatiCollaboratoriOperationCompleted = AddressOf Me.OnGetDatiCollaboratoriOperationCompleted
        End If
        ' Same three-element array as GetDatiCollaboratori, now run in the background.
        Me.InvokeAsync("GetDatiCollaboratori", New Object() {pw, idCollab, tipo}, Me.GetDatiCollaboratoriOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetDatiCollaboratoriOperationCompleted(ByVal arg As Object)
        ' Returns early when the GetDatiCollaboratoriCompleted event is unsubscribed.
        If (Not (Me.GetDatiCollaboratoriCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The DataTable reaches subscribers inside GetDatiCollaboratoriCompletedEventArgs.
            RaiseEvent GetDatiCollaboratoriCompleted(Me, New GetDatiCollaboratoriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetOrdiniCollaboratori", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetOrdiniCollaboratori(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore) As System.Data.DataTable
        ' Same argument shape as GetDatiCollaboratori but a different operation name, so the two
        ' strings must not be swapped.
        Dim results() As Object = Me.Invoke("GetOrdiniCollaboratori", New Object() {pw, idCollab, tipo})
        ' The DataTable is read from element 0, exactly as in the other table-returning calls.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetOrdiniCollaboratoriAsync(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore)
        ' Forwards to the four-argument overload with Nothing as userState.
        Me.GetOrdiniCollaboratoriAsync(pw, idCollab, tipo, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetOrdiniCollaboratoriAsync(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore, ByVal userState As Object)
        ' Stores the callback for GetOrdiniCollaboratori on first use.
        If (Me.GetOrdiniCollaboratoriOperationCompleted Is Nothing) Then
            Me.GetOrdiniCollaboratoriOperationCompleted = AddressOf Me.OnGetOrdiniCollaboratoriOperationCompleted
        End If
        ' Starts the background request; the outcome arrives through
        ' GetOrdiniCollaboratoriCompleted.
        Me.InvokeAsync("GetOrdiniCollaboratori", New Object() {pw, idCollab, tipo}, Me.GetOrdiniCollaboratoriOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetOrdiniCollaboratoriOperationCompleted(ByVal arg As Object)
        ' Skips raising the event when nobody is listening.
        If (Not (Me.GetOrdiniCollaboratoriCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState go into
            ' GetOrdiniCollaboratoriCompletedEventArgs for subscribers.
            RaiseEvent GetOrdiniCollaboratoriCompleted(Me, New GetOrdiniCollaboratoriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
