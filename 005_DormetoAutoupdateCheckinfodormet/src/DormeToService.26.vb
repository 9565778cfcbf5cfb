
' Wraps a set of remote SOAP operations as client methods, each offered in a blocking form and an
' event-based asynchronous form. The blocking form packs its arguments into an Object array in
' declared parameter order, hands it to the inherited Invoke with the operation name, and casts
' the first returned element to the declared return type. The asynchronous form caches a
' completion delegate in a per-operation field on first use and starts the call through
' InvokeAsync. When the call finishes, that delegate repackages the InvokeCompletedEventArgs into
' a typed event-args object and raises the matching Completed event. The delegate fields and event
' backing fields belong to the instance, so all pending asynchronous calls of one operation report
' through the same event and can be told apart only by their userState.
Partial Public Class DormeToService
    Inherits Global.System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion callback for the asynchronous GetDurataTipoDocumento call. InvokeAsync hands it
    ''' an Object that is really an InvokeCompletedEventArgs, and this routine turns that into the
    ''' typed GetDurataTipoDocumentoCompletedEventArgs before raising the event.
    ''' </summary>
    Private Sub OnGetDurataTipoDocumentoOperationCompleted(ByVal arg As Object)
        ' GetDurataTipoDocumentoCompletedEvent is the hidden backing field Visual Basic generates
        ' for the event. Testing it for Nothing skips building the event-args object when no
        ' handler is attached, since RaiseEvent would then do nothing anyway.
        If (Not (Me.GetDurataTipoDocumentoCompletedEvent) Is Nothing) Then
            ' The narrowing CType throws InvalidCastException if anything other than
            ' InvokeCompletedEventArgs arrives, so this routine is only fit to be passed to
            ' InvokeAsync as its callback.
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed through unchanged. When the call
            ' failed or was cancelled, no reply was deserialized, so a handler must check Error
            ' and Cancelled before it reads any result.
            RaiseEvent GetDurataTipoDocumentoCompleted(Me, New GetDurataTipoDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/GetPercorsoDocumenti", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPercorsoDocumenti(ByVal Tipo As TipoDoc) As String
        ' Invoke finds this method by the name string, using reflection on the class, to read its
        ' SOAP attribute and parameter list. The string must therefore match the method name
        ' exactly, and the array must list the arguments in declared order. The call blocks until
        ' the reply arrives and throws on transport errors or SOAP faults.
        Dim results() As Object = Me.Invoke("GetPercorsoDocumenti", New Object() {Tipo})
        ' results(0) holds the deserialized return value. For a String the CType is a plain
        ' reference conversion, so a nil reply element reaches the caller as Nothing.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetPercorsoDocumentiAsync(ByVal Tipo As TipoDoc)
        ' Overload without a userState. Handlers then see Nothing in UserState and cannot tell
        ' overlapping GetPercorsoDocumenti calls apart.
        Me.GetPercorsoDocumentiAsync(Tipo, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetPercorsoDocumentiAsync(ByVal Tipo As TipoDoc, ByVal userState As Object)
        ' The completion delegate is created on first use and cached in this field, so later calls
        ' reuse the same SendOrPostCallback instead of allocating a new one each time.
        If (Me.GetPercorsoDocumentiOperationCompleted Is Nothing) Then
            Me.GetPercorsoDocumentiOperationCompleted = AddressOf Me.OnGetPercorsoDocumentiOperationCompleted
        End If
        ' InvokeAsync returns at once. The base class runs the request and later calls the cached
        ' delegate through the synchronization context that was current at this point, so in a UI
        ' application the Completed event is raised on the UI thread. userState comes back
        ' unchanged in the event args.
        Me.InvokeAsync("GetPercorsoDocumenti", New Object() {Tipo}, Me.GetPercorsoDocumentiOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetPercorsoDocumentiOperationCompleted(ByVal arg As Object)
        ' The same guard as in the other callbacks. Only the event raised and the event-args type
        ' change from one operation to the next.
        If (Not (Me.GetPercorsoDocumentiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetPercorsoDocumentiCompleted(Me, New GetPercorsoDocumentiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/GetDocFilePath", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDocFilePath(ByVal pw As String, ByVal docID As Integer) As String
        ' pw and docID become elements 0 and 1 of the array. The Integer is boxed, and Invoke
        ' serializes each element according to the matching parameter's declared type, not the
        ' runtime type of the boxed object.
        Dim results() As Object = Me.Invoke("GetDocFilePath", New Object() {pw, docID})
        ' On a SOAP fault Invoke has already thrown by this point, so reaching this cast means a
        ' reply was received and deserialized.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetDocFilePathAsync(ByVal pw As String, ByVal docID As Integer)
        ' Delegates to the three-argument overload with Nothing as the state.
        Me.GetDocFilePathAsync(pw, docID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetDocFilePathAsync(ByVal pw As String, ByVal docID As Integer, ByVal userState As Object)
        ' This check and the assignment below are not synchronized. Two threads starting the first
        ' GetDocFilePath call together may each create a delegate, and either one can end up
        ' stored.
        If (Me.GetDocFilePathOperationCompleted Is Nothing) Then
            Me.GetDocFilePathOperationCompleted = AddressOf Me.OnGetDocFilePathOperationCompleted
        End If
        ' The argument array must mirror the one in the blocking GetDocFilePath, because both are
        ' matched by name against the same attributed method signature.
        Me.InvokeAsync("GetDocFilePath", New Object() {pw, docID}, Me.GetDocFilePathOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetDocFilePathOperationCompleted(ByVal arg As Object)
        ' Without this guard the cast and the allocation would run on every completion, even when
        ' nobody listens.
        If (Not (Me.GetDocFilePathCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetDocFilePathCompleted(Me, New GetDocFilePathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/InviaDocumento", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function InviaDocumento(ByVal pw As String, ByVal docId As Integer) As Boolean
        ' pw and docId are sent as elements 0 and 1, in the same order as the blocking
        ' GetDocFilePath.
        Dim results() As Object = Me.Invoke("InviaDocumento", New Object() {pw, docId})
        ' CType from Object to Boolean unboxes the deserialized reply. Apart from an exception
        ' raised by Invoke itself, the caller gets no detail beyond True or False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub InviaDocumentoAsync(ByVal pw As String, ByVal docId As Integer)
        ' The two-argument overload forwards to the full overload with Nothing as userState.
        Me.InviaDocumentoAsync(pw, docId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub InviaDocumentoAsync(ByVal pw As String, ByVal docId As Integer, ByVal userState As Object)
        If (Me.InviaDocumentoOperationCompleted Is Nothing) Then
            Me.InviaDocumentoOperationCompleted = AddressOf Me.OnInviaDocumentoOperationCompleted
        End If
        ' If the completion handler needs to know which document a result belongs to, the docId
        ' must be carried in userState, because the event args expose only the results and the
        ' state.
        Me.InvokeAsync("InviaDocumento", New Object() {pw, docId}, Me.InviaDocumentoOperationCompleted, userState)
    End Sub
    
    Private Sub OnInviaDocumentoOperationCompleted(ByVal arg As Object)
        If (Not (Me.InviaDocumentoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' InviaDocumentoCompletedEventArgs wraps the raw results. Reading its result belongs
            ' to the handler, which runs after this routine returns.
            RaiseEvent InviaDocumentoCompleted(Me, New InviaDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/RiservaFattura", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function RiservaFattura(ByVal pw As String, ByVal liv As Integer, ByVal codiceOrdine As Integer, ByVal primoNumeroTabella As Integer) As NumeroFattura
        ' Four arguments are packed by position. For example, liv 2, codiceOrdine 150 and
        ' primoNumeroTabella 1 give the array {pw, 2, 150, 1}. Swapping two Integer positions
        ' would still compile but would send 150 as liv.
        Dim results() As Object = Me.Invoke("RiservaFattura", New Object() {pw, liv, codiceOrdine, primoNumeroTabella})
        ' The reply is cast to NumeroFattura. If the element was nil, the caller receives Nothing
        ' or the default value, depending on whether NumeroFattura is a class or a structure. Any
        ' other object type raises InvalidCastException.
        Return CType(results(0),NumeroFattura)
    End Function
    
    '''<remarks/>
    Public Overloads Sub RiservaFatturaAsync(ByVal pw As String, ByVal liv As Integer, ByVal codiceOrdine As Integer, ByVal primoNumeroTabella As Integer)
        ' Forwards to the five-argument overload with Nothing as userState.
        Me.RiservaFatturaAsync(pw, liv, codiceOrdine, primoNumeroTabella, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub RiservaFatturaAsync(ByVal pw As String, ByVal liv As Integer, ByVal codiceOrdine As Integer, ByVal primoNumeroTabella As Integer, ByVal userState As Object)
        If (Me.RiservaFatturaOperationCompleted Is Nothing) Then
            Me.RiservaFatturaOperationCompleted = AddressOf Me.OnRiservaFatturaOperationCompleted
        End If
        ' As with every asynchronous form, the argument values are boxed into the array now. Later
        ' changes to the caller's variables do not affect the request already queued.
        Me.InvokeAsync("RiservaFattura", New Object() {pw, liv, codiceOrdine, primoNumeroTabella}, Me.RiservaFatturaOperationCompleted, userState)
    End Sub
    
    Private Sub OnRiservaFatturaOperationCompleted(ByVal arg As Object)
        If (Not (Me.RiservaFatturaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The state passed to RiservaFatturaAsync is available here as invokeArgs.UserState
            ' and is forwarded to the typed args.
            RaiseEvent RiservaFatturaCompleted(Me, New RiservaFatturaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/GetLimitiAnniFatture", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetLimitiAnniFatture(ByVal pw As String) As LimitiFatture
        ' Only pw is sent, but it still has to be wrapped in an Object array, because Invoke
        ' always takes its parameters as Object().
        Dim results() As Object = Me.Invoke("GetLimitiAnniFatture", New Object() {pw})
        ' The LimitiFatture cast follows the same rule as the other typed replies: the object
        ' produced by the XML serializer is returned as is.
        Return CType(results(0),LimitiFatture)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetLimitiAnniFattureAsync(ByVal pw As String)
        ' Forwards with Nothing as userState, so GetLimitiAnniFattureCompleted handlers receive
        ' Nothing in UserState.
        Me.GetLimitiAnniFattureAsync(pw, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetLimitiAnniFattureAsync(ByVal pw As String, ByVal userState As Object)
        If (Me.GetLimitiAnniFattureOperationCompleted Is Nothing) Then
            Me.GetLimitiAnniFattureOperationCompleted = AddressOf Me.OnGetLimitiAnniFattureOperationCompleted
        End If
        ' A single-element array, in the same shape as the synchronous call.
        Me.InvokeAsync("GetLimitiAnniFatture", New Object() {pw}, Me.GetLimitiAnniFattureOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetLimitiAnniFattureOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetLimitiAnniFattureCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetLimitiAnniFattureCompleted(Me, New GetLimitiAnniFattureCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/GetFatture", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetFatture(ByVal pw As String, ByVal tipo As TipoFatture, ByVal anno As Integer, ByVal mese As Integer) As Global.System.Data.DataTable
        ' No range check is made here on anno or mese. Whatever Integer values are passed, even
        ' zero or negative ones, are sent unchanged together with the boxed TipoFatture value.
        Dim results() As Object = Me.Invoke("GetFatture", New Object() {pw, tipo, anno, mese})
        ' The DataTable is rebuilt from the schema and rows carried in the reply, so each call
        ' returns a new table object that the caller can modify. A nil element yields Nothing.
        Return CType(results(0),Global.System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetFattureAsync(ByVal pw As String, ByVal tipo As TipoFatture, ByVal anno As Integer, ByVal mese As Integer)
        ' Forwards all four query values with Nothing as userState.
        Me.GetFattureAsync(pw, tipo, anno, mese, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetFattureAsync(ByVal pw As String, ByVal tipo As TipoFatture, ByVal anno As Integer, ByVal mese As Integer, ByVal userState As Object)
        If (Me.GetFattureOperationCompleted Is Nothing) Then
            Me.GetFattureOperationCompleted = AddressOf Me.OnGetFattureOperationCompleted
        End If
        ' The base class tracks pending calls by userState, and CancelAsync(userState) cancels the
        ' call started with that object. A distinct state object per call is therefore needed to
        ' cancel one GetFatture request without touching the others.
        Me.InvokeAsync("GetFatture", New Object() {pw, tipo, anno, mese}, Me.GetFattureOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetFattureOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetFattureCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A cancelled call still raises GetFattureCompleted, with Cancelled set, so handlers
            ' run for cancellations too.
            RaiseEvent GetFattureCompleted(Me, New GetFattureCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/GetStatoRinnovo", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetStatoRinnovo(ByVal pw As String, ByVal codiceCliente As Integer) As StatoRinnovo
        ' codiceCliente is the only key sent besides pw. The reply is deserialized into a
        ' StatoRinnovo.
        Dim results() As Object = Me.Invoke("GetStatoRinnovo", New Object() {pw, codiceCliente})
        ' If StatoRinnovo is a value type, a nil reply becomes its default value here, and the
        ' caller cannot tell that apart from a genuine default.
        Return CType(results(0),StatoRinnovo)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetStatoRinnovoAsync(ByVal pw As String, ByVal codiceCliente As Integer)
        Me.GetStatoRinnovoAsync(pw, codiceCliente, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetStatoRinnovoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
        If (Me.GetStatoRinnovoOperationCompleted Is Nothing) Then
            Me.GetStatoRinnovoOperationCompleted = AddressOf Me.OnGetStatoRinnovoOperationCompleted
        End If
        ' Same packing as the blocking GetStatoRinnovo: {pw, codiceCliente}.
        Me.InvokeAsync("GetStatoRinnovo", New Object() {pw, codiceCliente}, Me.GetStatoRinnovoOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetStatoRinnovoOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetStatoRinnovoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetStatoRinnovoCompleted(Me, New GetStatoRinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/DataScadenzaRinnovo", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DataScadenzaRinnovo(ByVal pw As String, ByVal clienteID As Integer) As Date
        ' This operation names its customer argument clienteID, while GetStatoRinnovo uses
        ' codiceCliente. Only position matters in the array, but the wire element name comes from
        ' the parameter name.
        Dim results() As Object = Me.Invoke("DataScadenzaRinnovo", New Object() {pw, clienteID})
        ' Date is a value type, so if results(0) were Nothing the CType would yield the default
        ' Date instead of failing.
        Return CType(results(0),Date)
    End Function
    
    '''<remarks/>
    Public Overloads Sub DataScadenzaRinnovoAsync(ByVal pw As String, ByVal clienteID As Integer)
        ' Forwards with Nothing as userState.
        Me.DataScadenzaRinnovoAsync(pw, clienteID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DataScadenzaRinnovoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.DataScadenzaRinnovoOperationCompleted Is Nothing) Then
            Me.DataScadenzaRinnovoOperationCompleted = AddressOf Me.OnDataScadenzaRinnovoOperationCompleted
        End If
        ' The Date result reaches the handler only through DataScadenzaRinnovoCompletedEventArgs.
        ' This routine returns before the reply exists.
        Me.InvokeAsync("DataScadenzaRinnovo", New Object() {pw, clienteID}, Me.DataScadenzaRinnovoOperationCompleted, userState)
    End Sub
    
    Private Sub OnDataScadenzaRinnovoOperationCompleted(ByVal arg As Object)
        If (Not (Me.DataScadenzaRinnovoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DataScadenzaRinnovoCompleted(Me, New DataScadenzaRinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/GetDatiRinnovi", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDatiRinnovi(ByVal pw As String, ByVal codiceCliente As Integer) As Global.System.Data.DataTable
        ' GetDatiRinnovi and GetRiepilogoDatiRinnovi take the same arguments and both return a
        ' DataTable. Only the name string tells them apart, so a wrong string here would run the
        ' other method's attribute and call the other remote operation.
        Dim results() As Object = Me.Invoke("GetDatiRinnovi", New Object() {pw, codiceCliente})
        ' The same DataTable cast as in GetFatture. Callers should expect Nothing as well as an
        ' empty table.
        Return CType(results(0),Global.System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetDatiRinnoviAsync(ByVal pw As String, ByVal codiceCliente As Integer)
        Me.GetDatiRinnoviAsync(pw, codiceCliente, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetDatiRinnoviAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
        If (Me.GetDatiRinnoviOperationCompleted Is Nothing) Then
            Me.GetDatiRinnoviOperationCompleted = AddressOf Me.OnGetDatiRinnoviOperationCompleted
        End If
        ' Queues {pw, codiceCliente} with the cached callback. Completion arrives through
        ' GetDatiRinnoviCompleted.
        Me.InvokeAsync("GetDatiRinnovi", New Object() {pw, codiceCliente}, Me.GetDatiRinnoviOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetDatiRinnoviOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetDatiRinnoviCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetDatiRinnoviCompleted(Me, New GetDatiRinnoviCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/GetRiepilogoDatiRinnovi", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetRiepilogoDatiRinnovi(ByVal pw As String, ByVal codiceCliente As Integer) As Global.System.Data.DataTable
        ' The array has the same shape as in GetDatiRinnovi. Only the operation name differs, and
        ' it must match this method's own name.
        Dim results() As Object = Me.Invoke("GetRiepilogoDatiRinnovi", New Object() {pw, codiceCliente})
        Return CType(results(0),Global.System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetRiepilogoDatiRinnoviAsync(ByVal pw As String, ByVal codiceCliente As Integer)
        Me.GetRiepilogoDatiRinnoviAsync(pw, codiceCliente, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetRiepilogoDatiRinnoviAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
        If (Me.GetRiepilogoDatiRinnoviOperationCompleted Is Nothing) Then
            Me.GetRiepilogoDatiRinnoviOperationCompleted = AddressOf Me.OnGetRiepilogoDatiRinnoviOperationCompleted
        End If
        ' Starts the summary query. The resulting DataTable is available only through
        ' GetRiepilogoDatiRinnoviCompleted.
        Me.InvokeAsync("GetRiepilogoDatiRinnovi", New Object() {pw, codiceCliente}, Me.GetRiepilogoDatiRinnoviOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetRiepilogoDatiRinnoviOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetRiepilogoDatiRinnoviCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetRiepilogoDatiRinnoviCompleted(Me, New GetRiepilogoDatiRinnoviCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/AddRinnovo", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddRinnovo(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipoPagamento As Integer, ByVal costo As Decimal) As Integer
        ' costo is a Decimal, so the boxed value keeps its exact decimal form. For example, 12.5D
        ' stays exactly 12.5 instead of passing through Double. tipoPagamento is a bare Integer
        ' with no validation here.
        Dim results() As Object = Me.Invoke("AddRinnovo", New Object() {pw, codiceCliente, tipoPagamento, costo})
        ' The Integer reply is unboxed directly. Its meaning, whether a new identifier or a status
        ' code, is defined by the remote operation.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddRinnovoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipoPagamento As Integer, ByVal costo As Decimal)
        ' Forwards the four values with Nothing as userState.
        Me.AddRinnovoAsync(pw, codiceCliente, tipoPagamento, costo, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddRinnovoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipoPagamento As Integer, ByVal costo As Decimal, ByVal userState As Object)
        If (Me.AddRinnovoOperationCompleted Is Nothing) Then
            Me.AddRinnovoOperationCompleted = AddressOf Me.OnAddRinnovoOperationCompleted
        End If
        ' The array order {pw, codiceCliente, tipoPagamento, costo} must stay identical to the
        ' synchronous AddRinnovo.
        Me.InvokeAsync("AddRinnovo", New Object() {pw, codiceCliente, tipoPagamento, costo}, Me.AddRinnovoOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddRinnovoOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddRinnovoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddRinnovoCompleted(Me, New AddRinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/AddRinnovo2", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddRinnovo2(ByVal clienteID As Integer, ByVal email As String, ByVal tipoPagamento As Integer) As String
        ' Unlike its neighbours, AddRinnovo2 sends no pw. The array starts with clienteID,
        ' followed by email and tipoPagamento, and the reply is a String instead of the Integer
        ' that AddRinnovo returns.
        Dim results() As Object = Me.Invoke("AddRinnovo2", New Object() {clienteID, email, tipoPagamento})
        ' A nil reply arrives as Nothing, so callers comparing the result must allow for it.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddRinnovo2Async(ByVal clienteID As Integer, ByVal email As String, ByVal tipoPagamento As Integer)
        ' Forwards the three values with Nothing as userState.
        Me.AddRinnovo2Async(clienteID, email, tipoPagamento, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddRinnovo2Async(ByVal clienteID As Integer, ByVal email As String, ByVal tipoPagamento As Integer, ByVal userState As Object)
        If (Me.AddRinnovo2OperationCompleted Is Nothing) Then
            Me.AddRinnovo2OperationCompleted = AddressOf Me.OnAddRinnovo2OperationCompleted
        End If
        ' The array order here is {clienteID, email, tipoPagamento}. Copying the pw-first pattern
        ' of the other operations would shift every argument into the wrong element.
        Me.InvokeAsync("AddRinnovo2", New Object() {clienteID, email, tipoPagamento}, Me.AddRinnovo2OperationCompleted, userState)
    End Sub
    
    Private Sub OnAddRinnovo2OperationCompleted(ByVal arg As Object)
        If (Not (Me.AddRinnovo2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddRinnovo2Completed(Me, New AddRinnovo2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/GetOpzioniRinnovi", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetOpzioniRinnovi(ByVal pw As String, ByVal codiceCliente As Integer) As Global.System.Data.DataTable
        ' {pw, codiceCliente} again. The returned DataTable is built from the reply schema, so its
        ' column set is whatever the server sends.
        Dim results() As Object = Me.Invoke("GetOpzioniRinnovi", New Object() {pw, codiceCliente})
        Return CType(results(0),Global.System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetOpzioniRinnoviAsync(ByVal pw As String, ByVal codiceCliente As Integer)
        Me.GetOpzioniRinnoviAsync(pw, codiceCliente, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetOpzioniRinnoviAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
        If (Me.GetOpzioniRinnoviOperationCompleted Is Nothing) Then
            Me.GetOpzioniRinnoviOperationCompleted = AddressOf Me.OnGetOpzioniRinnoviOperationCompleted
        End If
        ' Starts the options query. Results are delivered only through GetOpzioniRinnoviCompleted.
        Me.InvokeAsync("GetOpzioniRinnovi", New Object() {pw, codiceCliente}, Me.GetOpzioniRinnoviOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetOpzioniRinnoviOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetOpzioniRinnoviCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetOpzioniRinnoviCompleted(Me, New GetOpzioniRinnoviCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/ModificaStatoRinnovo", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ModificaStatoRinnovo(ByVal pw As String, ByVal codiceCliente As Integer, ByVal codiceArticolo As Integer, ByVal stato As Boolean) As Integer
        ' stato is a Boolean packed fourth. For codiceCliente 10, codiceArticolo 3 and stato True
        ' the array is {pw, 10, 3, True}.
        Dim results() As Object = Me.Invoke("ModificaStatoRinnovo", New Object() {pw, codiceCliente, codiceArticolo, stato})
        ' The Integer return is unboxed as is. No check on its value is made before it is
        ' returned.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub ModificaStatoRinnovoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal codiceArticolo As Integer, ByVal stato As Boolean)
        ' Forwards with Nothing as userState.
        Me.ModificaStatoRinnovoAsync(pw, codiceCliente, codiceArticolo, stato, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub ModificaStatoRinnovoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal codiceArticolo As Integer, ByVal stato As Boolean, ByVal userState As Object)
        If (Me.ModificaStatoRinnovoOperationCompleted Is Nothing) Then
            Me.ModificaStatoRinnovoOperationCompleted = AddressOf Me.OnModificaStatoRinnovoOperationCompleted
        End If
        ' The array order must match the blocking ModificaStatoRinnovo exactly, because Invoke
        ' pairs positions with the attributed method's parameters.
        Me.InvokeAsync("ModificaStatoRinnovo", New Object() {pw, codiceCliente, codiceArticolo, stato}, Me.ModificaStatoRinnovoOperationCompleted, userState)
    End Sub
    
    Private Sub OnModificaStatoRinnovoOperationCompleted(ByVal arg As Object)
        If (Not (Me.ModificaStatoRinnovoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ModificaStatoRinnovoCompleted(Me, New ModificaStatoRinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/GetListaClientiLicenzeScadute", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetListaClientiLicenzeScadute(ByVal pw As String) As Global.System.Data.DataTable
        ' Only pw is sent. The list comes back as a DataTable, or as Nothing for a nil element.
        Dim results() As Object = Me.Invoke("GetListaClientiLicenzeScadute", New Object() {pw})
        Return CType(results(0),Global.System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetListaClientiLicenzeScaduteAsync(ByVal pw As String)
        ' Forwards with Nothing as userState.
        Me.GetListaClientiLicenzeScaduteAsync(pw, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetListaClientiLicenzeScaduteAsync(ByVal pw As String, ByVal userState As Object)
        If (Me.GetListaClientiLicenzeScaduteOperationCompleted Is Nothing) Then
            Me.GetListaClientiLicenzeScaduteOperationCompleted = AddressOf Me.OnGetListaClientiLicenzeScaduteOperationCompleted
        End If
        ' A single-element array, the same as in the blocking form. Completion is raised through
        ' GetListaClientiLicenzeScaduteCompleted.
        Me.InvokeAsync("GetListaClientiLicenzeScadute", New Object() {pw}, Me.GetListaClientiLicenzeScaduteOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetListaClientiLicenzeScaduteOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetListaClientiLicenzeScaduteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As Global.System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,Global.System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetListaClientiLicenzeScaduteCompleted(Me, New GetListaClientiLicenzeScaduteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <Global.System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.vendor.example/GetCostoClientiNonRinnovabili", RequestNamespace:="http://www.vendor.example/", ResponseNamespace:="http://www.vendor.example/", Use:=Global.System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=Global.System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetCostoClientiNonRinnovabili(ByVal pw As String, ByVal clienteID As Integer) As Global.System.Data.DataTable
        ' Sends {pw, clienteID}. The DataTable reply follows the same Nothing-or-table rule as the
        ' other table queries.
        Dim results() As Object = Me.Invoke("GetCostoClientiNonRinnovabili", New Object() {pw, clienteID})
        Return CType(results(0),Global.System.Data.DataTable)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetCostoClientiNonRinnovabiliAsync(ByVal pw As String, ByVal clienteID As Integer)
        ' Forwards with Nothing as userState, so concurrent calls cannot be told apart in the
        ' handler.
        Me.GetCostoClientiNonRinnovabiliAsync(pw, clienteID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetCostoClientiNonRinnovabiliAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        ' The delegate field is filled at most once per instance and read again below, so
        ' InvokeAsync always receives a callback that is not Nothing.
        If (Me.GetCostoClientiNonRinnovabiliOperationCompleted Is Nothing) Then
            Me.GetCostoClientiNonRinnovabiliOperationCompleted = AddressOf Me.OnGetCostoClientiNonRinnovabiliOperationCompleted
        End If
        ' Returns immediately. A failure of the request itself is reported through the Error
        ' property of the completion event args instead of being thrown here.
        Me.InvokeAsync("GetCostoClientiNonRinnovabili", New Object() {pw, clienteID}, Me.GetCostoClientiNonRinnovabiliOperationCompleted, userState)
    End Sub
    
End Class
