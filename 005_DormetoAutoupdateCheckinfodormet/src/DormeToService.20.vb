' Wraps a set of remote SOAP operations in typed VB methods by deriving from
' SoapHttpClientProtocol. Each blocking method packs its arguments into an Object array and passes
' it to Invoke, which serializes them as a wrapped, literal document request and returns the
' response values as an array. Each operation also has an event-based asynchronous form in three
' parts: a short overload forwards with a Nothing user state, the full overload binds a
' per-operation completion delegate on first use and calls InvokeAsync, and a private handler
' turns the library's completion arguments into a Completed event. Operations declared As Integer
' read their answer from slot 0 of the results array, and the others discard the array. Option
' Strict Off permits late binding and implicit narrowing, although every conversion written here
' is explicit.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class DormeToService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Overloads Sub UpdateSoftwareAsync(ByVal pw As String, ByVal ProdottoID As Integer, ByVal Nome As String, ByVal UltimoAggiornamento As Date, ByVal CategoriaID As Integer, ByVal Ver_major As Integer, ByVal Ver_minor As Integer, ByVal Ver_build As Integer, ByVal Ver_revision As Integer, ByVal UrlDownload As String, ByVal UrlUpdate As String, ByVal novità As Boolean, ByVal userState As Object)
        ' The completion delegate is created only on the first asynchronous UpdateSoftware call on
        ' this instance and kept in the field, so later calls reuse that one delegate instead of
        ' binding a new one each time.
        If (Me.UpdateSoftwareOperationCompleted Is Nothing) Then
            Me.UpdateSoftwareOperationCompleted = AddressOf Me.OnUpdateSoftwareOperationCompleted
        End If
        ' InvokeAsync finds the operation through the name string and serializes the array by
        ' position against that method's parameters. That gives 12 values here, pw at index 0
        ' through novità at index 11, and userState is not sent in the request.
        Me.InvokeAsync("UpdateSoftware", New Object() {pw, ProdottoID, Nome, UltimoAggiornamento, CategoriaID, Ver_major, Ver_minor, Ver_build, Ver_revision, UrlDownload, UrlUpdate, novità}, Me.UpdateSoftwareOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the request finishes, through the synchronization context captured when
    ''' InvokeAsync started (the UI thread in a forms application), and receives the library's
    ''' InvokeCompletedEventArgs boxed as Object.
    ''' </summary>
    Private Sub OnUpdateSoftwareOperationCompleted(ByVal arg As Object)
        ' UpdateSoftwareCompletedEvent is the hidden backing field VB creates for the
        ' UpdateSoftwareCompleted event. With no subscriber it is Nothing, so the outcome,
        ' including any error, is dropped without notice.
        If (Not (Me.UpdateSoftwareCompletedEvent) Is Nothing) Then
            ' InvokeAsync always delivers InvokeCompletedEventArgs to this callback, so the cast
            ' holds for calls started above; any other Object would raise InvalidCastException.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Plain AsyncCompletedEventArgs is enough because the operation returns no value: only
            ' Error, Cancelled and the caller's userState are passed on. A failed request still
            ' raises this event, so subscribers must check Error before treating the update as
            ' done.
            RaiseEvent UpdateSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/UpdateSoftwareLang", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateSoftwareLang(ByVal pw As String, ByVal softwareID As Integer, ByVal linguaID As Integer, ByVal [alias] As String, ByVal descrizione As String, ByVal linkManuale As String)
        ' Blocks until the response arrives. A SOAP fault or transport failure surfaces as an
        ' exception from Invoke, and the returned array is ignored because the operation yields
        ' nothing. The brackets on alias are needed only because Alias is a VB keyword.
        Me.Invoke("UpdateSoftwareLang", New Object() {pw, softwareID, linguaID, [alias], descrizione, linkManuale})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateSoftwareLangAsync(ByVal pw As String, ByVal softwareID As Integer, ByVal linguaID As Integer, ByVal [alias] As String, ByVal descrizione As String, ByVal linkManuale As String)
        ' Forwards with Nothing as userState, for callers that don't need to tell concurrent calls
        ' apart or cancel one by key; the completion event then reports a UserState of Nothing.
        Me.UpdateSoftwareLangAsync(pw, softwareID, linguaID, [alias], descrizione, linkManuale, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateSoftwareLangAsync(ByVal pw As String, ByVal softwareID As Integer, ByVal linguaID As Integer, ByVal [alias] As String, ByVal descrizione As String, ByVal linkManuale As String, ByVal userState As Object)
        ' Each operation keeps its own delegate field, so a completion is always routed to the
        ' handler of the operation that started it.
        If (Me.UpdateSoftwareLangOperationCompleted Is Nothing) Then
            ' AddressOf binds the private handler as the callback that InvokeAsync receives as its
            ' third argument.
            Me.UpdateSoftwareLangOperationCompleted = AddressOf Me.OnUpdateSoftwareLangOperationCompleted
        End If
        ' userState travels beside the request, not inside it. The library keeps it to identify
        ' the call for CancelAsync and returns it unchanged in the completion arguments. Reusing a
        ' non-Nothing userState while an earlier call with the same state is still pending makes
        ' InvokeAsync throw ArgumentException.
        Me.InvokeAsync("UpdateSoftwareLang", New Object() {pw, softwareID, linguaID, [alias], descrizione, linkManuale}, Me.UpdateSoftwareLangOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises UpdateSoftwareLangCompleted with the Error, Cancelled and UserState triple. Cancelled
    ''' is True when the call was stopped through CancelAsync with its userState.
    ''' </summary>
    Private Sub OnUpdateSoftwareLangOperationCompleted(ByVal arg As Object)
        ' With no subscriber this handler does nothing, so a fire-and-forget call never reports
        ' failures.
        If (Not (Me.UpdateSoftwareLangCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error holds the exception the blocking UpdateSoftwareLang would have thrown, so
            ' asynchronous callers see the same failures as synchronous ones, delivered as data
            ' instead of thrown.
            RaiseEvent UpdateSoftwareLangCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/UpdateListino", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateListino(ByVal pw As String, ByVal ArticoloID As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal attivo As Boolean, ByVal ordinabile As Boolean, ByVal visibileSito As Boolean, ByVal internazionale As Boolean)
        ' prezzo is a Decimal and is serialized as an XML decimal, while sconto and
        ' scontoAcqMultipli are Doubles. Changing any of these types changes the schema type sent.
        ' Ten values go out, pw at index 0 and internazionale at index 9.
        Me.Invoke("UpdateListino", New Object() {pw, ArticoloID, prezzo, sconto, scadenzaSconto, scontoAcqMultipli, attivo, ordinabile, visibileSito, internazionale})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateListinoAsync(ByVal pw As String, ByVal ArticoloID As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal attivo As Boolean, ByVal ordinabile As Boolean, ByVal visibileSito As Boolean, ByVal internazionale As Boolean)
        ' Supplies Nothing for userState and passes all ten arguments through in the same order.
        Me.UpdateListinoAsync(pw, ArticoloID, prezzo, sconto, scadenzaSconto, scontoAcqMultipli, attivo, ordinabile, visibileSito, internazionale, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateListinoAsync(ByVal pw As String, ByVal ArticoloID As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal attivo As Boolean, ByVal ordinabile As Boolean, ByVal visibileSito As Boolean, ByVal internazionale As Boolean, ByVal userState As Object)
        ' The first UpdateListinoAsync call binds OnUpdateListinoOperationCompleted here, and
        ' every later call skips this block.
        If (Me.UpdateListinoOperationCompleted Is Nothing) Then
            Me.UpdateListinoOperationCompleted = AddressOf Me.OnUpdateListinoOperationCompleted
        End If
        ' Values are matched to element names by position only. Swapping two Booleans in this
        ' array, such as ordinabile and visibileSito, would still serialize without error but send
        ' each value under the other's name.
        Me.InvokeAsync("UpdateListino", New Object() {pw, ArticoloID, prezzo, sconto, scadenzaSconto, scontoAcqMultipli, attivo, ordinabile, visibileSito, internazionale}, Me.UpdateListinoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for UpdateListino. Like every handler for an operation without a return
    ''' value, it exposes only the outcome and no result.
    ''' </summary>
    Private Sub OnUpdateListinoOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateListinoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The proxy itself is passed as sender, so one handler method can serve several proxy
            ' instances and tell them apart.
            RaiseEvent UpdateListinoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/AddListinoModuli", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub AddListinoModuli(ByVal pw As String, ByVal moduloID As Integer, ByVal articoloID As Integer, ByVal prezzo As Double, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
        ' prezzo is a Double here, unlike the Decimal in UpdateListino, so it is sent as an XML
        ' double. The five descriptions go in the order IT, EN, ES, FR, RO at indexes 4 to 8, nine
        ' values in all.
        Me.Invoke("AddListinoModuli", New Object() {pw, moduloID, articoloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddListinoModuliAsync(ByVal pw As String, ByVal moduloID As Integer, ByVal articoloID As Integer, ByVal prezzo As Double, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
        ' Nothing is passed as userState and the nine arguments are forwarded unchanged.
        Me.AddListinoModuliAsync(pw, moduloID, articoloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddListinoModuliAsync(ByVal pw As String, ByVal moduloID As Integer, ByVal articoloID As Integer, ByVal prezzo As Double, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String, ByVal userState As Object)
        ' Binds the AddListinoModuli completion callback on the first asynchronous call only.
        If (Me.AddListinoModuliOperationCompleted Is Nothing) Then
            Me.AddListinoModuliOperationCompleted = AddressOf Me.OnAddListinoModuliOperationCompleted
        End If
        ' The array must list the same nine values, in the same order, as the blocking
        ' AddListinoModuli sends.
        Me.InvokeAsync("AddListinoModuli", New Object() {pw, moduloID, articoloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO}, Me.AddListinoModuliOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Reports only success, failure or cancellation, because AddListinoModuli returns nothing.
    ''' </summary>
    Private Sub OnAddListinoModuliOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddListinoModuliCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddListinoModuliCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/UpdateListinoModuli", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateListinoModuli(ByVal pw As String, ByVal moduloID As Integer, ByVal prezzo As Double, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
        ' Differs from AddListinoModuli by leaving out articoloID, so this array has eight values
        ' and prezzo moves to index 2. The two arrays are not interchangeable even though most of
        ' their members match.
        Me.Invoke("UpdateListinoModuli", New Object() {pw, moduloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateListinoModuliAsync(ByVal pw As String, ByVal moduloID As Integer, ByVal prezzo As Double, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
        ' Forwards the eight arguments with Nothing as userState.
        Me.UpdateListinoModuliAsync(pw, moduloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateListinoModuliAsync(ByVal pw As String, ByVal moduloID As Integer, ByVal prezzo As Double, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String, ByVal userState As Object)
        If (Me.UpdateListinoModuliOperationCompleted Is Nothing) Then
            Me.UpdateListinoModuliOperationCompleted = AddressOf Me.OnUpdateListinoModuliOperationCompleted
        End If
        ' Eight values, with the descriptions at indexes 3 to 7. A call started with a given
        ' userState must finish or be cancelled before that userState is used again.
        Me.InvokeAsync("UpdateListinoModuli", New Object() {pw, moduloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO}, Me.UpdateListinoModuliOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion for UpdateListinoModuli, with the same shape as the other handlers that return no
    ''' result.
    ''' </summary>
    Private Sub OnUpdateListinoModuliOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateListinoModuliCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateListinoModuliCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/CodiceModuloDisponibile", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CodiceModuloDisponibile(ByVal pw As String) As Integer
        ' The wrapped literal response carries the return value as its single element, which
        ' Invoke places at index 0 of results.
        Dim results() As Object = Me.Invoke("CodiceModuloDisponibile", New Object() {pw})
        ' CType converts the boxed value to Integer. In VB, CType of Nothing to Integer gives 0,
        ' so an absent value would read as 0.
        Return CType(results(0), Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub CodiceModuloDisponibileAsync(ByVal pw As String)
        ' Sends only pw, with Nothing as userState.
        Me.CodiceModuloDisponibileAsync(pw, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub CodiceModuloDisponibileAsync(ByVal pw As String, ByVal userState As Object)
        If (Me.CodiceModuloDisponibileOperationCompleted Is Nothing) Then
            Me.CodiceModuloDisponibileOperationCompleted = AddressOf Me.OnCodiceModuloDisponibileOperationCompleted
        End If
        ' A one-element array {pw}. This Sub returns nothing itself; the Integer answer arrives
        ' later through the completion event.
        Me.InvokeAsync("CodiceModuloDisponibile", New Object() {pw}, Me.CodiceModuloDisponibileOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Unlike the handlers for operations without a return value, this one raises a typed
    ''' CodiceModuloDisponibileCompletedEventArgs, so subscribers can reach the returned Integer.
    ''' </summary>
    Private Sub OnCodiceModuloDisponibileOperationCompleted(ByVal arg As Object)
        If (Not (Me.CodiceModuloDisponibileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' invokeArgs.Results is the same Object array the blocking call reads index 0 from. It
            ' is passed on unconverted together with Error, Cancelled and UserState.
            RaiseEvent CodiceModuloDisponibileCompleted(Me, New CodiceModuloDisponibileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/UpdateScontoSingoliListino", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateScontoSingoliListino(ByVal pw As String, ByVal scadenzaSconto As Date)
        ' Only pw and a Date are sent, with no article identifier. The Date is serialized as an
        ' XML dateTime, so its Kind (local, UTC or unspecified) decides the offset written, if
        ' any.
        Me.Invoke("UpdateScontoSingoliListino", New Object() {pw, scadenzaSconto})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateScontoSingoliListinoAsync(ByVal pw As String, ByVal scadenzaSconto As Date)
        ' Nothing is supplied as userState and both arguments are forwarded.
        Me.UpdateScontoSingoliListinoAsync(pw, scadenzaSconto, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateScontoSingoliListinoAsync(ByVal pw As String, ByVal scadenzaSconto As Date, ByVal userState As Object)
        If (Me.UpdateScontoSingoliListinoOperationCompleted Is Nothing) Then
            Me.UpdateScontoSingoliListinoOperationCompleted = AddressOf Me.OnUpdateScontoSingoliListinoOperationCompleted
        End If
        ' Two values, {pw, scadenzaSconto}. The library keeps userState and does not send it.
        Me.InvokeAsync("UpdateScontoSingoliListino", New Object() {pw, scadenzaSconto}, Me.UpdateScontoSingoliListinoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion for UpdateScontoSingoliListino; only the outcome is reported.
    ''' </summary>
    Private Sub OnUpdateScontoSingoliListinoOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateScontoSingoliListinoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateScontoSingoliListinoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/UpdateListinoPacchetti", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateListinoPacchetti(ByVal pw As String, ByVal ArticoloID As Integer, ByVal attivo As Boolean, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal ordinabile As Boolean, ByVal visibileSito As Boolean, ByVal internazionale As Boolean)
        ' Eight values. Compared with UpdateListino there is no prezzo or sconto, and attivo sits
        ' at index 2, so arrays from the two methods cannot be shared or reordered between them.
        Me.Invoke("UpdateListinoPacchetti", New Object() {pw, ArticoloID, attivo, scadenzaSconto, scontoAcqMultipli, ordinabile, visibileSito, internazionale})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateListinoPacchettiAsync(ByVal pw As String, ByVal ArticoloID As Integer, ByVal attivo As Boolean, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal ordinabile As Boolean, ByVal visibileSito As Boolean, ByVal internazionale As Boolean)
        ' Forwards with Nothing as userState.
        Me.UpdateListinoPacchettiAsync(pw, ArticoloID, attivo, scadenzaSconto, scontoAcqMultipli, ordinabile, visibileSito, internazionale, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateListinoPacchettiAsync(ByVal pw As String, ByVal ArticoloID As Integer, ByVal attivo As Boolean, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal ordinabile As Boolean, ByVal visibileSito As Boolean, ByVal internazionale As Boolean, ByVal userState As Object)
        If (Me.UpdateListinoPacchettiOperationCompleted Is Nothing) Then
            Me.UpdateListinoPacchettiOperationCompleted = AddressOf Me.OnUpdateListinoPacchettiOperationCompleted
        End If
        ' The array matches the eight parameters of the blocking UpdateListinoPacchetti, position
        ' for position.
        Me.InvokeAsync("UpdateListinoPacchetti", New Object() {pw, ArticoloID, attivo, scadenzaSconto, scontoAcqMultipli, ordinabile, visibileSito, internazionale}, Me.UpdateListinoPacchettiOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion for UpdateListinoPacchetti, raised only when a subscriber is attached.
    ''' </summary>
    Private Sub OnUpdateListinoPacchettiOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateListinoPacchettiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateListinoPacchettiCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/UpdateScontoPacchettiListino", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateScontoPacchettiListino(ByVal pw As String, ByVal scadenzaSconto As Date)
        ' Same two-value shape as UpdateScontoSingoliListino but a different operation name, so
        ' the name string alone decides which server operation runs.
        Me.Invoke("UpdateScontoPacchettiListino", New Object() {pw, scadenzaSconto})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateScontoPacchettiListinoAsync(ByVal pw As String, ByVal scadenzaSconto As Date)
        ' Supplies Nothing as userState.
        Me.UpdateScontoPacchettiListinoAsync(pw, scadenzaSconto, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateScontoPacchettiListinoAsync(ByVal pw As String, ByVal scadenzaSconto As Date, ByVal userState As Object)
        If (Me.UpdateScontoPacchettiListinoOperationCompleted Is Nothing) Then
            Me.UpdateScontoPacchettiListinoOperationCompleted = AddressOf Me.OnUpdateScontoPacchettiListinoOperationCompleted
        End If
        ' Sends {pw, scadenzaSconto}. The blocking and asynchronous paths build the same request.
        Me.InvokeAsync("UpdateScontoPacchettiListino", New Object() {pw, scadenzaSconto}, Me.UpdateScontoPacchettiListinoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion for UpdateScontoPacchettiListino, with no result to expose.
    ''' </summary>
    Private Sub OnUpdateScontoPacchettiListinoOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateScontoPacchettiListinoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateScontoPacchettiListinoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/DeleteArticolo", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteArticolo(ByVal pw As String, ByVal articoloID As Integer) As Integer
        ' Invoke blocks until the reply arrives. The article is identified to the server only by
        ' articoloID.
        Dim results() As Object = Me.Invoke("DeleteArticolo", New Object() {pw, articoloID})
        ' The Integer result is returned as is. This method gives no meaning to particular values
        ' and does not check them.
        Return CType(results(0), Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub DeleteArticoloAsync(ByVal pw As String, ByVal articoloID As Integer)
        ' Forwards with Nothing as userState.
        Me.DeleteArticoloAsync(pw, articoloID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DeleteArticoloAsync(ByVal pw As String, ByVal articoloID As Integer, ByVal userState As Object)
        If (Me.DeleteArticoloOperationCompleted Is Nothing) Then
            Me.DeleteArticoloOperationCompleted = AddressOf Me.OnDeleteArticoloOperationCompleted
        End If
        ' Two values, {pw, articoloID}. The Integer answer reaches asynchronous callers only
        ' through DeleteArticoloCompleted.
        Me.InvokeAsync("DeleteArticolo", New Object() {pw, articoloID}, Me.DeleteArticoloOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteArticoloOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteArticoloCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises a typed DeleteArticoloCompletedEventArgs built from the Results array, so
            ' asynchronous callers can reach the same Integer the blocking DeleteArticolo returns.
            RaiseEvent DeleteArticoloCompleted(Me, New DeleteArticoloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/CreaPacchettoSoftware", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub CreaPacchettoSoftware(ByVal pw As String, ByVal codiciSw As String, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double)
        ' codiciSw is a single String, so any list of software codes must already be encoded into
        ' it by the caller; nothing splits or validates it here. Four values are sent.
        Me.Invoke("CreaPacchettoSoftware", New Object() {pw, codiciSw, scadenzaSconto, scontoAcqMultipli})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub CreaPacchettoSoftwareAsync(ByVal pw As String, ByVal codiciSw As String, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double)
        ' Nothing is passed as userState and the four arguments are forwarded.
        Me.CreaPacchettoSoftwareAsync(pw, codiciSw, scadenzaSconto, scontoAcqMultipli, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub CreaPacchettoSoftwareAsync(ByVal pw As String, ByVal codiciSw As String, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal userState As Object)
        If (Me.CreaPacchettoSoftwareOperationCompleted Is Nothing) Then
            Me.CreaPacchettoSoftwareOperationCompleted = AddressOf Me.OnCreaPacchettoSoftwareOperationCompleted
        End If
        ' The array order pw, codiciSw, scadenzaSconto, scontoAcqMultipli must match the blocking
        ' method's parameters.
        Me.InvokeAsync("CreaPacchettoSoftware", New Object() {pw, codiciSw, scadenzaSconto, scontoAcqMultipli}, Me.CreaPacchettoSoftwareOperationCompleted, userState)
    End Sub
    
    Private Sub OnCreaPacchettoSoftwareOperationCompleted(ByVal arg As Object)
        If (Not (Me.CreaPacchettoSoftwareCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Only the outcome is reported, because CreaPacchettoSoftware returns nothing.
            RaiseEvent CreaPacchettoSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/AddChangeLog", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddChangeLog(ByVal pw As String, ByVal prodotto As Integer, ByVal versioneSw As String, ByVal data As Date) As Integer
        ' versioneSw is sent as free text and data as an XML dateTime. The Integer read back is
        ' the operation's return value; UpdateChangeLog, DeleteChangeLog and AddChangeLogDetail
        ' each take a changeLogID Integer.
        Dim results() As Object = Me.Invoke("AddChangeLog", New Object() {pw, prodotto, versioneSw, data})
        ' Same slot-0 conversion as the other Integer operations, so an absent value reads as 0.
        Return CType(results(0), Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddChangeLogAsync(ByVal pw As String, ByVal prodotto As Integer, ByVal versioneSw As String, ByVal data As Date)
        ' Forwards with Nothing as userState.
        Me.AddChangeLogAsync(pw, prodotto, versioneSw, data, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddChangeLogAsync(ByVal pw As String, ByVal prodotto As Integer, ByVal versioneSw As String, ByVal data As Date, ByVal userState As Object)
        If (Me.AddChangeLogOperationCompleted Is Nothing) Then
            Me.AddChangeLogOperationCompleted = AddressOf Me.OnAddChangeLogOperationCompleted
        End If
        ' Four values, {pw, prodotto, versioneSw, data}, in the blocking method's parameter order.
        Me.InvokeAsync("AddChangeLog", New Object() {pw, prodotto, versioneSw, data}, Me.AddChangeLogOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddChangeLogOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddChangeLogCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the raw Results array into AddChangeLogCompletedEventArgs, so asynchronous
            ' callers can get at the same Integer as the blocking AddChangeLog.
            RaiseEvent AddChangeLogCompleted(Me, New AddChangeLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/UpdateChangeLog", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub UpdateChangeLog(ByVal pw As String, ByVal changeLogID As Integer, ByVal versioneSw As String, ByVal data As Date)
        ' Takes changeLogID where AddChangeLog takes prodotto. Both arrays hold four values in
        ' matching positions, so the Integer at index 1 means something different in each.
        Me.Invoke("UpdateChangeLog", New Object() {pw, changeLogID, versioneSw, data})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateChangeLogAsync(ByVal pw As String, ByVal changeLogID As Integer, ByVal versioneSw As String, ByVal data As Date)
        ' Supplies Nothing as userState.
        Me.UpdateChangeLogAsync(pw, changeLogID, versioneSw, data, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateChangeLogAsync(ByVal pw As String, ByVal changeLogID As Integer, ByVal versioneSw As String, ByVal data As Date, ByVal userState As Object)
        If (Me.UpdateChangeLogOperationCompleted Is Nothing) Then
            Me.UpdateChangeLogOperationCompleted = AddressOf Me.OnUpdateChangeLogOperationCompleted
        End If
        ' Four values, {pw, changeLogID, versioneSw, data}. The Integer at index 1 here is
        ' changeLogID.
        Me.InvokeAsync("UpdateChangeLog", New Object() {pw, changeLogID, versioneSw, data}, Me.UpdateChangeLogOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateChangeLogOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateChangeLogCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Only the outcome is reported, because UpdateChangeLog returns nothing.
            RaiseEvent UpdateChangeLogCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/DeleteChangeLog", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteChangeLog(ByVal pw As String, ByVal changeLogID As Integer) As Integer
        ' Sends {pw, changeLogID} and waits for the reply.
        Dim results() As Object = Me.Invoke("DeleteChangeLog", New Object() {pw, changeLogID})
        ' The Integer is returned unchanged from index 0 of the response values.
        Return CType(results(0), Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub DeleteChangeLogAsync(ByVal pw As String, ByVal changeLogID As Integer)
        ' Forwards with Nothing as userState.
        Me.DeleteChangeLogAsync(pw, changeLogID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DeleteChangeLogAsync(ByVal pw As String, ByVal changeLogID As Integer, ByVal userState As Object)
        If (Me.DeleteChangeLogOperationCompleted Is Nothing) Then
            Me.DeleteChangeLogOperationCompleted = AddressOf Me.OnDeleteChangeLogOperationCompleted
        End If
        ' Two values. The Integer answer reaches asynchronous callers through
        ' DeleteChangeLogCompleted.
        Me.InvokeAsync("DeleteChangeLog", New Object() {pw, changeLogID}, Me.DeleteChangeLogOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteChangeLogOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteChangeLogCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises a typed DeleteChangeLogCompletedEventArgs built from Results, so asynchronous
            ' callers can reach the same Integer the blocking DeleteChangeLog returns.
            RaiseEvent DeleteChangeLogCompleted(Me, New DeleteChangeLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/AddChangeLogDetail", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddChangeLogDetail(ByVal pw As String, ByVal changeLogID As Integer, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String) As Integer
        ' Seven values: pw, changeLogID, then the five descriptions IT, EN, ES, FR, RO at indexes
        ' 2 to 6, in the same language order as the listino module methods.
        Dim results() As Object = Me.Invoke("AddChangeLogDetail", New Object() {pw, changeLogID, descrIT, descrEN, descrES, descrFR, descrRO})
        ' Returns the Integer from slot 0 unchanged; an absent value would read as 0.
        Return CType(results(0), Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddChangeLogDetailAsync(ByVal pw As String, ByVal changeLogID As Integer, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
        ' Forwards the seven arguments with Nothing as userState.
        Me.AddChangeLogDetailAsync(pw, changeLogID, descrIT, descrEN, descrES, descrFR, descrRO, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddChangeLogDetailAsync(ByVal pw As String, ByVal changeLogID As Integer, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String, ByVal userState As Object)
        If (Me.AddChangeLogDetailOperationCompleted Is Nothing) Then
            Me.AddChangeLogDetailOperationCompleted = AddressOf Me.OnAddChangeLogDetailOperationCompleted
        End If
        ' Seven values in the same order as the blocking AddChangeLogDetail.
        Me.InvokeAsync("AddChangeLogDetail", New Object() {pw, changeLogID, descrIT, descrEN, descrES, descrFR, descrRO}, Me.AddChangeLogDetailOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddChangeLogDetailOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddChangeLogDetailCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises a typed AddChangeLogDetailCompletedEventArgs, so a subscriber can read the
            ' returned Integer once it has checked that Error is Nothing.
            RaiseEvent AddChangeLogDetailCompleted(Me, New AddChangeLogDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
