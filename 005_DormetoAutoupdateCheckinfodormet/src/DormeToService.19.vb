' Gives a client program blocking and non-blocking access to remote SOAP operations for FAQ
' entries, support tickets, software lists, license transfers and software version data, through a
' proxy that inherits SoapHttpClientProtocol. Each blocking method calls Invoke and casts element
' zero of the returned array to its result type. Each async operation has two overloads, and the
' shorter one forwards Nothing as userState. The longer one caches a completion delegate per
' operation in an instance field and passes it to InvokeAsync; that delegate turns the base
' class's InvokeCompletedEventArgs into an operation-specific event. Option Strict Off lets the
' CType casts from Object use runtime conversion.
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
    ''' Starts UpdateFaq without blocking the caller. The ten values travel in the same order as the
    ''' request parameters. userState comes back unchanged in the completion event args, and it is
    ''' also the object that CancelAsync takes to cancel this particular pending call.
    ''' </summary>
    Public Overloads Sub UpdateFaqAsync(ByVal pw As String, ByVal id As Integer, ByVal prodottoID As Integer, ByVal data As Date, ByVal tipo As Integer, ByVal versione As String, ByVal domanda As String, ByVal risposta As String, ByVal privato As Boolean, ByVal lingua As Integer, ByVal userState As Object)
        ' The delegate is created the first time and kept in the field, so every later
        ' UpdateFaqAsync call on this instance reuses the same callback instead of allocating a
        ' new one.
        If (Me.UpdateFaqOperationCompleted Is Nothing) Then
            Me.UpdateFaqOperationCompleted = AddressOf Me.OnUpdateFaqOperationCompleted
        End If
        ' InvokeAsync returns at once. When the reply, a fault or a cancellation arrives, the base
        ' class calls the cached delegate on the synchronization context that was current at this
        ' point, so a caller on a UI thread gets the event on that thread.
        Me.InvokeAsync("UpdateFaq", New Object() {pw, id, prodottoID, data, tipo, versione, domanda, risposta, privato, lingua}, Me.UpdateFaqOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the base class's completion data as a plain Object and republishes it through
    ''' UpdateFaqCompleted. Every other On…OperationCompleted handler below follows this same shape.
    ''' </summary>
    Private Sub OnUpdateFaqOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the outcome is dropped, including any Error. A failed call
        ' started with no subscriber therefore leaves no trace.
        If (Not (Me.UpdateFaqCompletedEvent) Is Nothing) Then
            ' InvokeAsync always hands this callback an InvokeCompletedEventArgs, so this cast
            ' holds on this path.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed through unchanged, so handlers
            ' can check Error and Cancelled before touching the reply.
            RaiseEvent UpdateFaqCompleted(Me, New UpdateFaqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The attribute fixes the message layout: document style, literal use and a wrapper element
    ''' named after the operation. The wrapper holds one child element per parameter in declaration
    ''' order, in the service namespace for both request and response.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteFaq", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteFaq(ByVal pw As String, ByVal ticketID As Integer) As Integer
        ' Invoke blocks until the response arrives. A SOAP fault surfaces as a SoapException and a
        ' transport failure as a WebException, so no value is returned in those cases.
        Dim results() As Object = Me.Invoke("DeleteFaq", New Object() {pw, ticketID})
        ' Element zero of the results array is the operation's return value. CType from Object
        ' converts at runtime, so a Nothing there yields 0 rather than an exception.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState, so the completion event carries no
    ''' caller token to tell this call apart from others.
    ''' </summary>
    Public Overloads Sub DeleteFaqAsync(ByVal pw As String, ByVal ticketID As Integer)
        Me.DeleteFaqAsync(pw, ticketID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the completion delegate on first use, then queues the two-argument DeleteFaq request.
    ''' </summary>
    Public Overloads Sub DeleteFaqAsync(ByVal pw As String, ByVal ticketID As Integer, ByVal userState As Object)
        If (Me.DeleteFaqOperationCompleted Is Nothing) Then
            Me.DeleteFaqOperationCompleted = AddressOf Me.OnDeleteFaqOperationCompleted
        End If
        ' The array lists pw and then ticketID to match DeleteFaq's signature. The base class
        ' serializes the values by position against the parameter list of the method named by the
        ' string.
        Me.InvokeAsync("DeleteFaq", New Object() {pw, ticketID}, Me.DeleteFaqOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Forwards DeleteFaq completion to DeleteFaqCompleted only when someone has subscribed.
    ''' Otherwise the outcome, whether success or fault, is discarded.
    ''' </summary>
    Private Sub OnDeleteFaqOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteFaqCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteFaqCompleted(Me, New DeleteFaqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a DataTable deserialized from the response. A serialized DataTable carries its
    ''' schema inline, so the columns are set by what the server sends, not by this signature.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetFaq", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetFaq(ByVal pw As String, ByVal minData As Date) As System.Data.DataTable
        ' minData is written as an xsd:dateTime value. Its DateTime Kind decides whether an offset
        ' or a UTC marker is included, so Local, Utc and Unspecified values of the same clock time
        ' can reach the server differently.
        Dim results() As Object = Me.Invoke("GetFaq", New Object() {pw, minData})
        ' This is a reference cast, so if no table is deserialized the result is Nothing, and
        ' callers should check for that before reading Rows.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    ''' <summary>
    ''' Forwards to the three-argument overload with Nothing as userState.
    ''' </summary>
    Public Overloads Sub GetFaqAsync(ByVal pw As String, ByVal minData As Date)
        Me.GetFaqAsync(pw, minData, Nothing)
    End Sub
    
    ''' <summary>
    ''' Follows the same caching and queueing steps as the other async overloads, for the GetFaq
    ''' operation.
    ''' </summary>
    Public Overloads Sub GetFaqAsync(ByVal pw As String, ByVal minData As Date, ByVal userState As Object)
        If (Me.GetFaqOperationCompleted Is Nothing) Then
            Me.GetFaqOperationCompleted = AddressOf Me.OnGetFaqOperationCompleted
        End If
        ' A fresh argument array is built on every call, so the values are fixed here even if the
        ' caller changes its own variables before the request goes out.
        Me.InvokeAsync("GetFaq", New Object() {pw, minData}, Me.GetFaqOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetFaqCompleted from the base class's completion data when a handler is attached.
    ''' </summary>
    Private Sub OnGetFaqOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetFaqCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetFaqCompleted(Me, New GetFaqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' stato is an enum, and XmlSerializer writes enum values by member name. A value that is not a
    ''' defined StatoTicket member fails during serialization, before any request is sent.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketGetElenco", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TicketGetElenco(ByVal pw As String, ByVal stato As StatoTicket) As System.Data.DataTable
        ' Arguments are sent as pw then stato; the reply's first element is cast to DataTable and
        ' may be Nothing.
        Dim results() As Object = Me.Invoke("TicketGetElenco", New Object() {pw, stato})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub TicketGetElencoAsync(ByVal pw As String, ByVal stato As StatoTicket)
        Me.TicketGetElencoAsync(pw, stato, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the completion delegate once per instance, then queues TicketGetElenco with the same
    ''' two values as the blocking form.
    ''' </summary>
    Public Overloads Sub TicketGetElencoAsync(ByVal pw As String, ByVal stato As StatoTicket, ByVal userState As Object)
        If (Me.TicketGetElencoOperationCompleted Is Nothing) Then
            Me.TicketGetElencoOperationCompleted = AddressOf Me.OnTicketGetElencoOperationCompleted
        End If
        Me.InvokeAsync("TicketGetElenco", New Object() {pw, stato}, Me.TicketGetElencoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises TicketGetElencoCompleted only when at least one handler is attached.
    ''' </summary>
    Private Sub OnTicketGetElencoOperationCompleted(ByVal arg As Object)
        If (Not (Me.TicketGetElencoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TicketGetElencoCompleted(Me, New TicketGetElencoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Narrows the ticket list query with clienteID. The three values go in pw, stato, clienteID
    ''' order, and the same enum rule for stato applies.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketGetElencoUtente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TicketGetElencoUtente(ByVal pw As String, ByVal stato As StatoTicket, ByVal clienteID As Integer) As System.Data.DataTable
        ' Moving clienteID ahead of stato in this array would break positional serialization,
        ' because each slot is matched to the parameter at the same position.
        Dim results() As Object = Me.Invoke("TicketGetElencoUtente", New Object() {pw, stato, clienteID})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub TicketGetElencoUtenteAsync(ByVal pw As String, ByVal stato As StatoTicket, ByVal clienteID As Integer)
        Me.TicketGetElencoUtenteAsync(pw, stato, clienteID, Nothing)
    End Sub
    
    ''' <summary>
    ''' The async overload repeats the blocking call's argument order exactly; a mismatch between
    ''' the two arrays would send different messages for the same operation.
    ''' </summary>
    Public Overloads Sub TicketGetElencoUtenteAsync(ByVal pw As String, ByVal stato As StatoTicket, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.TicketGetElencoUtenteOperationCompleted Is Nothing) Then
            Me.TicketGetElencoUtenteOperationCompleted = AddressOf Me.OnTicketGetElencoUtenteOperationCompleted
        End If
        Me.InvokeAsync("TicketGetElencoUtente", New Object() {pw, stato, clienteID}, Me.TicketGetElencoUtenteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises TicketGetElencoUtenteCompleted when subscribed; otherwise the reply is dropped.
    ''' </summary>
    Private Sub OnTicketGetElencoUtenteOperationCompleted(ByVal arg As Object)
        If (Not (Me.TicketGetElencoUtenteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TicketGetElencoUtenteCompleted(Me, New TicketGetElencoUtenteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Fetches the detail rows of one ticket as a DataTable keyed by ticketID.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketGetElencoDettaglioUtente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TicketGetElencoDettaglioUtente(ByVal pw As String, ByVal ticketID As Integer) As System.Data.DataTable
        ' The result has the same Nothing case as the other DataTable-returning operations.
        Dim results() As Object = Me.Invoke("TicketGetElencoDettaglioUtente", New Object() {pw, ticketID})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub TicketGetElencoDettaglioUtenteAsync(ByVal pw As String, ByVal ticketID As Integer)
        Me.TicketGetElencoDettaglioUtenteAsync(pw, ticketID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the delegate for this operation on first use, then queues the request.
    ''' </summary>
    Public Overloads Sub TicketGetElencoDettaglioUtenteAsync(ByVal pw As String, ByVal ticketID As Integer, ByVal userState As Object)
        If (Me.TicketGetElencoDettaglioUtenteOperationCompleted Is Nothing) Then
            Me.TicketGetElencoDettaglioUtenteOperationCompleted = AddressOf Me.OnTicketGetElencoDettaglioUtenteOperationCompleted
        End If
        Me.InvokeAsync("TicketGetElencoDettaglioUtente", New Object() {pw, ticketID}, Me.TicketGetElencoDettaglioUtenteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises TicketGetElencoDettaglioUtenteCompleted when subscribed.
    ''' </summary>
    Private Sub OnTicketGetElencoDettaglioUtenteOperationCompleted(ByVal arg As Object)
        If (Not (Me.TicketGetElencoDettaglioUtenteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TicketGetElencoDettaglioUtenteCompleted(Me, New TicketGetElencoDettaglioUtenteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends ten values and returns an Integer. The three pathFile strings are sent only as text;
    ''' this proxy reads or uploads no file.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketNew", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TicketNew(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As Integer, ByVal oggetto As String, ByVal prodottoID As Integer, ByVal versioneSw As String, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String) As Integer
        ' Array order must follow the declaration exactly. Swapping two Integer arguments such as
        ' clienteID and prodottoID would still serialize, but each value would sit under the
        ' other's element name, so the server would receive mismatched values.
        Dim results() As Object = Me.Invoke("TicketNew", New Object() {pw, clienteID, tipo, oggetto, prodottoID, versioneSw, testo, pathFile1, pathFile2, pathFile3})
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Forwards all ten values with Nothing as userState.
    ''' </summary>
    Public Overloads Sub TicketNewAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As Integer, ByVal oggetto As String, ByVal prodottoID As Integer, ByVal versioneSw As String, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String)
        Me.TicketNewAsync(pw, clienteID, tipo, oggetto, prodottoID, versioneSw, testo, pathFile1, pathFile2, pathFile3, Nothing)
    End Sub
    
    ''' <summary>
    ''' Builds the same ten-value array as the blocking TicketNew, so both paths produce the same
    ''' request.
    ''' </summary>
    Public Overloads Sub TicketNewAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As Integer, ByVal oggetto As String, ByVal prodottoID As Integer, ByVal versioneSw As String, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String, ByVal userState As Object)
        If (Me.TicketNewOperationCompleted Is Nothing) Then
            Me.TicketNewOperationCompleted = AddressOf Me.OnTicketNewOperationCompleted
        End If
        Me.InvokeAsync("TicketNew", New Object() {pw, clienteID, tipo, oggetto, prodottoID, versioneSw, testo, pathFile1, pathFile2, pathFile3}, Me.TicketNewOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises TicketNewCompleted; the Integer reply sits in element zero of Results when the call
    ''' succeeded.
    ''' </summary>
    Private Sub OnTicketNewOperationCompleted(ByVal arg As Object)
        If (Not (Me.TicketNewCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TicketNewCompleted(Me, New TicketNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Appends text and up to three path strings to the ticket given by idTicket, and returns an
    ''' Integer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketAppendIssue", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TicketAppendIssue(ByVal pw As String, ByVal idTicket As Integer, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String) As Integer
        ' A Nothing path string is still a slot in the array. Dropping it instead would shift the
        ' later values into the wrong elements.
        Dim results() As Object = Me.Invoke("TicketAppendIssue", New Object() {pw, idTicket, testo, pathFile1, pathFile2, pathFile3})
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub TicketAppendIssueAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String)
        Me.TicketAppendIssueAsync(pw, idTicket, testo, pathFile1, pathFile2, pathFile3, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the completion delegate once and queues the six-value request.
    ''' </summary>
    Public Overloads Sub TicketAppendIssueAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String, ByVal userState As Object)
        If (Me.TicketAppendIssueOperationCompleted Is Nothing) Then
            Me.TicketAppendIssueOperationCompleted = AddressOf Me.OnTicketAppendIssueOperationCompleted
        End If
        Me.InvokeAsync("TicketAppendIssue", New Object() {pw, idTicket, testo, pathFile1, pathFile2, pathFile3}, Me.TicketAppendIssueOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises TicketAppendIssueCompleted when a handler is attached.
    ''' </summary>
    Private Sub OnTicketAppendIssueOperationCompleted(ByVal arg As Object)
        If (Not (Me.TicketAppendIssueCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TicketAppendIssueCompleted(Me, New TicketAppendIssueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes eight values; operatore and chiudi come after the three path strings, and chiudi is
    ''' serialized as an xsd:boolean.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketAppendAnswer", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TicketAppendAnswer(ByVal pw As String, ByVal idTicket As Integer, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String, ByVal operatore As Integer, ByVal chiudi As Boolean) As Integer
        ' The order here must stay pw, idTicket, testo, the three paths, operatore, chiudi,
        ' because positions map onto element names.
        Dim results() As Object = Me.Invoke("TicketAppendAnswer", New Object() {pw, idTicket, testo, pathFile1, pathFile2, pathFile3, operatore, chiudi})
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub TicketAppendAnswerAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String, ByVal operatore As Integer, ByVal chiudi As Boolean)
        Me.TicketAppendAnswerAsync(pw, idTicket, testo, pathFile1, pathFile2, pathFile3, operatore, chiudi, Nothing)
    End Sub
    
    Public Overloads Sub TicketAppendAnswerAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String, ByVal operatore As Integer, ByVal chiudi As Boolean, ByVal userState As Object)
        If (Me.TicketAppendAnswerOperationCompleted Is Nothing) Then
            Me.TicketAppendAnswerOperationCompleted = AddressOf Me.OnTicketAppendAnswerOperationCompleted
        End If
        ' Queues the same eight-value array as the blocking method.
        Me.InvokeAsync("TicketAppendAnswer", New Object() {pw, idTicket, testo, pathFile1, pathFile2, pathFile3, operatore, chiudi}, Me.TicketAppendAnswerOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises TicketAppendAnswerCompleted when subscribed.
    ''' </summary>
    Private Sub OnTicketAppendAnswerOperationCompleted(ByVal arg As Object)
        If (Not (Me.TicketAppendAnswerCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TicketAppendAnswerCompleted(Me, New TicketAppendAnswerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' newState is a plain Integer rather than StatoTicket, so unlike the list queries no enum
    ''' check happens on this side, and any Integer is sent as is.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketChangeState", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TicketChangeState(ByVal pw As String, ByVal idTicket As Integer, ByVal newState As Integer) As Integer
        ' The reply's first element is converted to Integer, with Nothing becoming 0.
        Dim results() As Object = Me.Invoke("TicketChangeState", New Object() {pw, idTicket, newState})
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub TicketChangeStateAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal newState As Integer)
        Me.TicketChangeStateAsync(pw, idTicket, newState, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the completion delegate once and queues the three-value request.
    ''' </summary>
    Public Overloads Sub TicketChangeStateAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal newState As Integer, ByVal userState As Object)
        If (Me.TicketChangeStateOperationCompleted Is Nothing) Then
            Me.TicketChangeStateOperationCompleted = AddressOf Me.OnTicketChangeStateOperationCompleted
        End If
        Me.InvokeAsync("TicketChangeState", New Object() {pw, idTicket, newState}, Me.TicketChangeStateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises TicketChangeStateCompleted when subscribed.
    ''' </summary>
    Private Sub OnTicketChangeStateOperationCompleted(ByVal arg As Object)
        If (Not (Me.TicketChangeStateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TicketChangeStateCompleted(Me, New TicketChangeStateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' pubblico is sent as an xsd:boolean, and the call returns an Integer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketChangeVisibility", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TicketChangeVisibility(ByVal pw As String, ByVal idTicket As Integer, ByVal pubblico As Boolean) As Integer
        ' Arguments are sent in pw, idTicket, pubblico order.
        Dim results() As Object = Me.Invoke("TicketChangeVisibility", New Object() {pw, idTicket, pubblico})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub TicketChangeVisibilityAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal pubblico As Boolean)
        Me.TicketChangeVisibilityAsync(pw, idTicket, pubblico, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same caching and queueing steps as the other async overloads.
    ''' </summary>
    Public Overloads Sub TicketChangeVisibilityAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal pubblico As Boolean, ByVal userState As Object)
        If (Me.TicketChangeVisibilityOperationCompleted Is Nothing) Then
            Me.TicketChangeVisibilityOperationCompleted = AddressOf Me.OnTicketChangeVisibilityOperationCompleted
        End If
        Me.InvokeAsync("TicketChangeVisibility", New Object() {pw, idTicket, pubblico}, Me.TicketChangeVisibilityOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises TicketChangeVisibilityCompleted when subscribed.
    ''' </summary>
    Private Sub OnTicketChangeVisibilityOperationCompleted(ByVal arg As Object)
        If (Not (Me.TicketChangeVisibilityCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TicketChangeVisibilityCompleted(Me, New TicketChangeVisibilityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a Boolean read from the reply.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketIsPubblico", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TicketIsPubblico(ByVal pw As String, ByVal ticketID As Integer) As Boolean
        Dim results() As Object = Me.Invoke("TicketIsPubblico", New Object() {pw, ticketID})
        ' CType to Boolean turns a Nothing result into False, so a missing value reads the same as
        ' a non-public ticket.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub TicketIsPubblicoAsync(ByVal pw As String, ByVal ticketID As Integer)
        Me.TicketIsPubblicoAsync(pw, ticketID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the delegate once and queues the two-value request.
    ''' </summary>
    Public Overloads Sub TicketIsPubblicoAsync(ByVal pw As String, ByVal ticketID As Integer, ByVal userState As Object)
        If (Me.TicketIsPubblicoOperationCompleted Is Nothing) Then
            Me.TicketIsPubblicoOperationCompleted = AddressOf Me.OnTicketIsPubblicoOperationCompleted
        End If
        Me.InvokeAsync("TicketIsPubblico", New Object() {pw, ticketID}, Me.TicketIsPubblicoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises TicketIsPubblicoCompleted when subscribed.
    ''' </summary>
    Private Sub OnTicketIsPubblicoOperationCompleted(ByVal arg As Object)
        If (Not (Me.TicketIsPubblicoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TicketIsPubblicoCompleted(Me, New TicketIsPubblicoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' tipo is a TipoStatoSoftware enum and is written by member name, so an undefined value fails
    ''' in serialization before sending.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetElencoSoftware", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetElencoSoftware(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As TipoStatoSoftware) As System.Data.DataTable
        ' The reply's first element is cast to DataTable and may be Nothing.
        Dim results() As Object = Me.Invoke("GetElencoSoftware", New Object() {pw, clienteID, tipo})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetElencoSoftwareAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As TipoStatoSoftware)
        Me.GetElencoSoftwareAsync(pw, clienteID, tipo, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same caching and queueing steps, with the three values in declaration order.
    ''' </summary>
    Public Overloads Sub GetElencoSoftwareAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As TipoStatoSoftware, ByVal userState As Object)
        If (Me.GetElencoSoftwareOperationCompleted Is Nothing) Then
            Me.GetElencoSoftwareOperationCompleted = AddressOf Me.OnGetElencoSoftwareOperationCompleted
        End If
        Me.InvokeAsync("GetElencoSoftware", New Object() {pw, clienteID, tipo}, Me.GetElencoSoftwareOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetElencoSoftwareCompleted when subscribed.
    ''' </summary>
    Private Sub OnGetElencoSoftwareOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetElencoSoftwareCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetElencoSoftwareCompleted(Me, New GetElencoSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends five values: pw, liv, ordineID, nuovoClienteID and operatoreID, and returns an
    ''' Integer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TrasferisciLicenzeOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TrasferisciLicenzeOrdine(ByVal pw As String, ByVal liv As Integer, ByVal ordineID As Integer, ByVal nuovoClienteID As Integer, ByVal operatoreID As Integer) As Integer
        ' Four of the five values are Integers, so a swap between them would not be caught by the
        ' types; the position in this array is the only thing that ties each value to its element.
        Dim results() As Object = Me.Invoke("TrasferisciLicenzeOrdine", New Object() {pw, liv, ordineID, nuovoClienteID, operatoreID})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub TrasferisciLicenzeOrdineAsync(ByVal pw As String, ByVal liv As Integer, ByVal ordineID As Integer, ByVal nuovoClienteID As Integer, ByVal operatoreID As Integer)
        Me.TrasferisciLicenzeOrdineAsync(pw, liv, ordineID, nuovoClienteID, operatoreID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the delegate once and queues the five-value request.
    ''' </summary>
    Public Overloads Sub TrasferisciLicenzeOrdineAsync(ByVal pw As String, ByVal liv As Integer, ByVal ordineID As Integer, ByVal nuovoClienteID As Integer, ByVal operatoreID As Integer, ByVal userState As Object)
        If (Me.TrasferisciLicenzeOrdineOperationCompleted Is Nothing) Then
            Me.TrasferisciLicenzeOrdineOperationCompleted = AddressOf Me.OnTrasferisciLicenzeOrdineOperationCompleted
        End If
        Me.InvokeAsync("TrasferisciLicenzeOrdine", New Object() {pw, liv, ordineID, nuovoClienteID, operatoreID}, Me.TrasferisciLicenzeOrdineOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises TrasferisciLicenzeOrdineCompleted when subscribed.
    ''' </summary>
    Private Sub OnTrasferisciLicenzeOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.TrasferisciLicenzeOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TrasferisciLicenzeOrdineCompleted(Me, New TrasferisciLicenzeOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike every other operation in this class, this one takes no pw and sends only swId.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UltimaVersioneSoftware", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UltimaVersioneSoftware(ByVal swId As Integer) As Integer
        ' The Integer result comes from element zero, with Nothing becoming 0.
        Dim results() As Object = Me.Invoke("UltimaVersioneSoftware", New Object() {swId})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub UltimaVersioneSoftwareAsync(ByVal swId As Integer)
        Me.UltimaVersioneSoftwareAsync(swId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same caching and queueing steps, with a one-element argument array.
    ''' </summary>
    Public Overloads Sub UltimaVersioneSoftwareAsync(ByVal swId As Integer, ByVal userState As Object)
        If (Me.UltimaVersioneSoftwareOperationCompleted Is Nothing) Then
            Me.UltimaVersioneSoftwareOperationCompleted = AddressOf Me.OnUltimaVersioneSoftwareOperationCompleted
        End If
        ' The argument array holds only swId, matching the single-parameter signature.
        Me.InvokeAsync("UltimaVersioneSoftware", New Object() {swId}, Me.UltimaVersioneSoftwareOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises UltimaVersioneSoftwareCompleted when subscribed.
    ''' </summary>
    Private Sub OnUltimaVersioneSoftwareOperationCompleted(ByVal arg As Object)
        If (Not (Me.UltimaVersioneSoftwareCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UltimaVersioneSoftwareCompleted(Me, New UltimaVersioneSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Declared as Sub, so no value is read from the reply. Invoke still waits for the response and
    ''' throws on a fault, so a normal return means the server answered without error.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateSoftware", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateSoftware(ByVal pw As String, ByVal ProdottoID As Integer, ByVal Nome As String, ByVal UltimoAggiornamento As Date, ByVal CategoriaID As Integer, ByVal Ver_major As Integer, ByVal Ver_minor As Integer, ByVal Ver_build As Integer, ByVal Ver_revision As Integer, ByVal UrlDownload As String, ByVal UrlUpdate As String, ByVal novità As Boolean)
        ' The version travels as four separate Integer elements, for example 2, 1, 0 and 15 rather
        ' than one string. Parameter names become element names in wrapped style, so renaming one,
        ' including novità, would change the message the server receives.
        Me.Invoke("UpdateSoftware", New Object() {pw, ProdottoID, Nome, UltimoAggiornamento, CategoriaID, Ver_major, Ver_minor, Ver_build, Ver_revision, UrlDownload, UrlUpdate, novità})
    End Sub
    
    ''' <summary>
    ''' Same argument list as UpdateSoftware plus nothing else, so the async request matches the
    ''' blocking one.
    ''' </summary>
    Public Overloads Sub UpdateSoftwareAsync(ByVal pw As String, ByVal ProdottoID As Integer, ByVal Nome As String, ByVal UltimoAggiornamento As Date, ByVal CategoriaID As Integer, ByVal Ver_major As Integer, ByVal Ver_minor As Integer, ByVal Ver_build As Integer, ByVal Ver_revision As Integer, ByVal UrlDownload As String, ByVal UrlUpdate As String, ByVal novità As Boolean)
        ' Forwards all twelve values with Nothing as userState to the overload that takes
        ' userState and queues the call.
        Me.UpdateSoftwareAsync(pw, ProdottoID, Nome, UltimoAggiornamento, CategoriaID, Ver_major, Ver_minor, Ver_build, Ver_revision, UrlDownload, UrlUpdate, novità, Nothing)
    End Sub
    
End Class
