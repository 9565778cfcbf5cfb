' Wraps remote SOAP operations such as GetDettaglioCarrello, AddDocumento and
' GetDurataTipoDocumento as methods of a SoapHttpClientProtocol proxy, each offered in up to three
' forms. The synchronous function packs its arguments into an object array in signature order,
' passes it to Invoke, which blocks for the HTTP round trip, and casts the first element of the
' returned array to a DataTable or an Integer. The Async overloads pass the same array to
' InvokeAsync together with a per-operation callback field that is created on first use. When a
' call ends, the matching On...OperationCompleted method wraps the base class's
' InvokeCompletedEventArgs in an operation-specific args object and raises the Completed event,
' but only when a handler is attached. Every operation sends the pw string as its first argument.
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
    ''' Completion callback for the DeletePromo asynchronous call; the base class calls it once that
    ''' request has finished, failed or been cancelled.
    ''' </summary>
    Private Sub OnDeletePromoOperationCompleted(ByVal arg As Object)
        ' DeletePromoCompletedEvent is the backing field Visual Basic generates for the
        ' DeletePromoCompleted event, and it is Nothing while no handler is attached. In that case
        ' the result and any error are dropped without notice.
        If (Not (Me.DeletePromoCompletedEvent) Is Nothing) Then
            ' The base class hands this callback an InvokeCompletedEventArgs typed as Object. Any
            ' other type here would make CType throw InvalidCastException.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed through unchanged, so a handler
            ' must check Error and Cancelled before reading the result.
            RaiseEvent DeletePromoCompleted(Me, New DeletePromoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The first argument is the SOAPAction header value. Wrapped style sends the parameters as
    ''' child elements of a wrapper element named after the operation, and each element takes the
    ''' name of the VB parameter, so renaming pw or idCarrello changes the XML the server receives.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDettaglioCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDettaglioCarrello(ByVal pw As String, ByVal idCarrello As Integer) As System.Data.DataTable
        ' Invoke looks up the method named by the string to read its SOAP attribute, so the string
        ' must match this function's name. The array must follow the signature order: for
        ' idCarrello = 7 it is {pw, 7}.
        Dim results() As Object = Me.Invoke("GetDettaglioCarrello", New Object() {pw, idCarrello})
        ' Element 0 holds the operation's return value, deserialized into a DataTable. A SOAP
        ' fault raises a SoapException before this line runs, and a transport failure raises a
        ' WebException.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    ''' <summary>
    ''' Convenience overload that forwards a Nothing user state, so the caller cannot tell
    ''' overlapping calls apart in the completion event.
    ''' </summary>
    Public Overloads Sub GetDettaglioCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer)
        Me.GetDettaglioCarrelloAsync(pw, idCarrello, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the request and returns without waiting. The outcome arrives through
    ''' GetDettaglioCarrelloCompleted.
    ''' </summary>
    Public Overloads Sub GetDettaglioCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal userState As Object)
        ' The delegate is built on the first asynchronous call and then reused, so every
        ' GetDettaglioCarrello request completes through the same callback.
        If (Me.GetDettaglioCarrelloOperationCompleted Is Nothing) Then
            Me.GetDettaglioCarrelloOperationCompleted = AddressOf Me.OnGetDettaglioCarrelloOperationCompleted
        End If
        ' userState travels with the request and is handed back in the completion args. This lets
        ' a caller match each completion to the call that started it.
        Me.InvokeAsync("GetDettaglioCarrello", New Object() {pw, idCarrello}, Me.GetDettaglioCarrelloOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when a GetDettaglioCarrelloAsync request ends and converts the base class's generic
    ''' completion data into GetDettaglioCarrelloCompletedEventArgs.
    ''' </summary>
    Private Sub OnGetDettaglioCarrelloOperationCompleted(ByVal arg As Object)
        ' No handler means no event. The DataTable that came back is then discarded.
        If (Not (Me.GetDettaglioCarrelloCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event is raised through the synchronization context captured when InvokeAsync
            ' was called, so a UI caller gets it on its own thread.
            RaiseEvent GetDettaglioCarrelloCompleted(Me, New GetDettaglioCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same wire shape as GetDettaglioCarrello: two wrapped elements, pw and idCarrello. Only the
    ''' action and wrapper element names differ.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDettaglioModuliCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDettaglioModuliCarrello(ByVal pw As String, ByVal idCarrello As Integer) As System.Data.DataTable
        ' The operation name string and the attribute action must stay in step with the function
        ' name, or Invoke sends a different operation than the caller expects.
        Dim results() As Object = Me.Invoke("GetDettaglioModuliCarrello", New Object() {pw, idCarrello})
        ' A DataTable result is not checked for Nothing here. Callers receive whatever the
        ' deserializer produced.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    ''' <summary>
    ''' Forwards to the three-argument overload with a Nothing user state.
    ''' </summary>
    Public Overloads Sub GetDettaglioModuliCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer)
        Me.GetDettaglioModuliCarrelloAsync(pw, idCarrello, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of GetDettaglioModuliCarrello. It uses its own callback field, separate
    ''' from GetDettaglioCarrello's.
    ''' </summary>
    Public Overloads Sub GetDettaglioModuliCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal userState As Object)
        ' The delegate is created lazily on the first call and reused by all later
        ' GetDettaglioModuliCarrello requests.
        If (Me.GetDettaglioModuliCarrelloOperationCompleted Is Nothing) Then
            Me.GetDettaglioModuliCarrelloOperationCompleted = AddressOf Me.OnGetDettaglioModuliCarrelloOperationCompleted
        End If
        ' The argument array must list pw then idCarrello, matching the synchronous signature.
        Me.InvokeAsync("GetDettaglioModuliCarrello", New Object() {pw, idCarrello}, Me.GetDettaglioModuliCarrelloOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetDettaglioModuliCarrelloOperationCompleted(ByVal arg As Object)
        ' When no handler is attached to GetDettaglioModuliCarrelloCompleted, the finished request
        ' has no visible effect.
        If (Not (Me.GetDettaglioModuliCarrelloCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Results array is passed whole; its first element is the DataTable the
            ' synchronous form would have returned.
            RaiseEvent GetDettaglioModuliCarrelloCompleted(Me, New GetDettaglioModuliCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' CreaCarrello takes only pw, so the wrapper element carries a single child element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreaCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CreaCarrello(ByVal pw As String) As Integer
        ' One-element argument array: for any pw the array is {pw}.
        Dim results() As Object = Me.Invoke("CreaCarrello", New Object() {pw})
        ' The boxed return value is unboxed to Integer. In Visual Basic a Nothing element converts
        ' to 0 instead of throwing.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Forwards a Nothing user state to the two-argument overload.
    ''' </summary>
    Public Overloads Sub CreaCarrelloAsync(ByVal pw As String)
        Me.CreaCarrelloAsync(pw, Nothing)
    End Sub
    
    Public Overloads Sub CreaCarrelloAsync(ByVal pw As String, ByVal userState As Object)
        ' The callback field is shared by all CreaCarrelloAsync calls on this proxy instance and
        ' is set only on the first of them.
        If (Me.CreaCarrelloOperationCompleted Is Nothing) Then
            Me.CreaCarrelloOperationCompleted = AddressOf Me.OnCreaCarrelloOperationCompleted
        End If
        ' Returns at once; the Integer result later reaches handlers through
        ' CreaCarrelloCompletedEventArgs.
        Me.InvokeAsync("CreaCarrello", New Object() {pw}, Me.CreaCarrelloOperationCompleted, userState)
    End Sub
    
    Private Sub OnCreaCarrelloOperationCompleted(ByVal arg As Object)
        ' Without a handler on CreaCarrelloCompleted, the Integer returned by the server is lost.
        If (Not (Me.CreaCarrelloCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CreaCarrelloCompleted(Me, New CreaCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Four wrapped elements go out in the order pw, idCarrello, idArticolo, quantità. The last
    ''' element name contains an accented letter because it is taken from the parameter name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddArticoloCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddArticoloCarrello(ByVal pw As String, ByVal idCarrello As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer) As Integer
        ' For cart 12, article 345 and quantity 2 the array is {pw, 12, 345, 2}. Swapping
        ' idCarrello and idArticolo would still compile but would send the values under the wrong
        ' element names.
        Dim results() As Object = Me.Invoke("AddArticoloCarrello", New Object() {pw, idCarrello, idArticolo, quantità})
        ' The Integer comes straight from the server's response; this proxy neither checks nor
        ' interprets it.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Convenience overload that adds a Nothing user state.
    ''' </summary>
    Public Overloads Sub AddArticoloCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer)
        Me.AddArticoloCarrelloAsync(pw, idCarrello, idArticolo, quantità, Nothing)
    End Sub
    
    Public Overloads Sub AddArticoloCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal userState As Object)
        ' The delegate is created on first use and reused for every later AddArticoloCarrelloAsync
        ' call.
        If (Me.AddArticoloCarrelloOperationCompleted Is Nothing) Then
            Me.AddArticoloCarrelloOperationCompleted = AddressOf Me.OnAddArticoloCarrelloOperationCompleted
        End If
        ' The same four values as the synchronous form, in the same order, plus the shared
        ' callback and the caller's state.
        Me.InvokeAsync("AddArticoloCarrello", New Object() {pw, idCarrello, idArticolo, quantità}, Me.AddArticoloCarrelloOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddArticoloCarrelloOperationCompleted(ByVal arg As Object)
        ' A missing handler makes the completed AddArticoloCarrello call silent, including a
        ' server fault stored in Error.
        If (Not (Me.AddArticoloCarrelloCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddArticoloCarrelloCompleted(Me, New AddArticoloCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Three wrapped elements: pw, idCarrello and idModulo. This differs from AddArticoloCarrello,
    ''' which also sends an article and a quantity.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddArticoloModuloCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddArticoloModuloCarrello(ByVal pw As String, ByVal idCarrello As Integer, ByVal idModulo As Integer) As Integer
        ' Array order pw, idCarrello, idModulo; for cart 12 and module 4 it is {pw, 12, 4}.
        Dim results() As Object = Me.Invoke("AddArticoloModuloCarrello", New Object() {pw, idCarrello, idModulo})
        ' An Integer result is unboxed from element 0 of the response array.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Forwards to the four-argument overload with Nothing as the user state.
    ''' </summary>
    Public Overloads Sub AddArticoloModuloCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal idModulo As Integer)
        Me.AddArticoloModuloCarrelloAsync(pw, idCarrello, idModulo, Nothing)
    End Sub
    
    Public Overloads Sub AddArticoloModuloCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal idModulo As Integer, ByVal userState As Object)
        ' The callback field is assigned once, on the first asynchronous AddArticoloModuloCarrello
        ' call.
        If (Me.AddArticoloModuloCarrelloOperationCompleted Is Nothing) Then
            Me.AddArticoloModuloCarrelloOperationCompleted = AddressOf Me.OnAddArticoloModuloCarrelloOperationCompleted
        End If
        Me.InvokeAsync("AddArticoloModuloCarrello", New Object() {pw, idCarrello, idModulo}, Me.AddArticoloModuloCarrelloOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddArticoloModuloCarrelloOperationCompleted(ByVal arg As Object)
        ' Only attached handlers see the outcome; otherwise this callback does nothing.
        If (Not (Me.AddArticoloModuloCarrelloCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddArticoloModuloCarrelloCompleted(Me, New AddArticoloModuloCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends pw, idCarrello and idArticolo to remove an article from a cart; the SOAP action and
    ''' wrapper element are named after DeleteArticoloCarrello.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteArticoloCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteArticoloCarrello(ByVal pw As String, ByVal idCarrello As Integer, ByVal idArticolo As Integer) As Integer
        ' The arguments are positional: idCarrello must come before idArticolo to match the
        ' signature.
        Dim results() As Object = Me.Invoke("DeleteArticoloCarrello", New Object() {pw, idCarrello, idArticolo})
        ' The returned Integer is passed on as is; what its values mean is decided by the service.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub DeleteArticoloCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal idArticolo As Integer)
        Me.DeleteArticoloCarrelloAsync(pw, idCarrello, idArticolo, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts DeleteArticoloCarrello without blocking; results arrive through
    ''' DeleteArticoloCarrelloCompleted.
    ''' </summary>
    Public Overloads Sub DeleteArticoloCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal idArticolo As Integer, ByVal userState As Object)
        ' The callback is created lazily and kept for later calls on this proxy instance.
        If (Me.DeleteArticoloCarrelloOperationCompleted Is Nothing) Then
            Me.DeleteArticoloCarrelloOperationCompleted = AddressOf Me.OnDeleteArticoloCarrelloOperationCompleted
        End If
        Me.InvokeAsync("DeleteArticoloCarrello", New Object() {pw, idCarrello, idArticolo}, Me.DeleteArticoloCarrelloOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteArticoloCarrelloOperationCompleted(ByVal arg As Object)
        ' With no subscriber, a failed delete leaves no trace, because Error is only exposed
        ' through the event args.
        If (Not (Me.DeleteArticoloCarrelloCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteArticoloCarrelloCompleted(Me, New DeleteArticoloCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' DeleteCarrello sends only pw and idCarrello, so the whole cart is addressed by its id.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteCarrello(ByVal pw As String, ByVal idCarrello As Integer) As Integer
        ' For idCarrello = 12 the argument array is {pw, 12}.
        Dim results() As Object = Me.Invoke("DeleteCarrello", New Object() {pw, idCarrello})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub DeleteCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer)
        Me.DeleteCarrelloAsync(pw, idCarrello, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous DeleteCarrello with a caller-supplied state object for telling overlapping
    ''' calls apart.
    ''' </summary>
    Public Overloads Sub DeleteCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal userState As Object)
        ' The delegate is built on first use and reused for every later DeleteCarrello request.
        If (Me.DeleteCarrelloOperationCompleted Is Nothing) Then
            Me.DeleteCarrelloOperationCompleted = AddressOf Me.OnDeleteCarrelloOperationCompleted
        End If
        Me.InvokeAsync("DeleteCarrello", New Object() {pw, idCarrello}, Me.DeleteCarrelloOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteCarrelloOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when no handler is attached to DeleteCarrelloCompleted.
        If (Not (Me.DeleteCarrelloCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteCarrelloCompleted(Me, New DeleteCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' GetDocumenti is keyed by codiceCliente and returns a DataTable, whereas GetDocumento below
    ''' is keyed by a document code.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDocumenti", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDocumenti(ByVal pw As String, ByVal codiceCliente As Integer) As System.Data.DataTable
        ' Array {pw, codiceCliente}; the element names sent are pw and codiceCliente.
        Dim results() As Object = Me.Invoke("GetDocumenti", New Object() {pw, codiceCliente})
        ' The DataTable is returned as deserialized, with no further checks.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetDocumentiAsync(ByVal pw As String, ByVal codiceCliente As Integer)
        Me.GetDocumentiAsync(pw, codiceCliente, Nothing)
    End Sub
    
    ''' <summary>
    ''' The caller's userState is handed back unchanged in GetDocumentiCompletedEventArgs.
    ''' </summary>
    Public Overloads Sub GetDocumentiAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
        ' The callback field is assigned once and shared by all GetDocumentiAsync calls on this
        ' instance.
        If (Me.GetDocumentiOperationCompleted Is Nothing) Then
            Me.GetDocumentiOperationCompleted = AddressOf Me.OnGetDocumentiOperationCompleted
        End If
        Me.InvokeAsync("GetDocumenti", New Object() {pw, codiceCliente}, Me.GetDocumentiOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetDocumentiOperationCompleted(ByVal arg As Object)
        ' An unhandled completion discards the DataTable.
        If (Not (Me.GetDocumentiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetDocumentiCompleted(Me, New GetDocumentiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same shape as GetDocumenti, but the integer is sent as codiceDocumento, so the server reads
    ''' it as a document code rather than a customer code.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDocumento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDocumento(ByVal pw As String, ByVal codiceDocumento As Integer) As System.Data.DataTable
        ' Array {pw, codiceDocumento}; the order matches the signature.
        Dim results() As Object = Me.Invoke("GetDocumento", New Object() {pw, codiceDocumento})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetDocumentoAsync(ByVal pw As String, ByVal codiceDocumento As Integer)
        Me.GetDocumentoAsync(pw, codiceDocumento, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts GetDocumento asynchronously and returns before the response arrives.
    ''' </summary>
    Public Overloads Sub GetDocumentoAsync(ByVal pw As String, ByVal codiceDocumento As Integer, ByVal userState As Object)
        If (Me.GetDocumentoOperationCompleted Is Nothing) Then
            Me.GetDocumentoOperationCompleted = AddressOf Me.OnGetDocumentoOperationCompleted
        End If
        Me.InvokeAsync("GetDocumento", New Object() {pw, codiceDocumento}, Me.GetDocumentoOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetDocumentoOperationCompleted(ByVal arg As Object)
        ' Only raised when GetDocumentoCompleted has a handler.
        If (Not (Me.GetDocumentoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetDocumentoCompleted(Me, New GetDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Six wrapped elements are sent. tipo is serialized by XmlSerializer as a TipoDoc value, and
    ''' dataDocumento is written as an xs:dateTime whose time-zone marker depends on the Date's
    ''' Kind.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddDocumento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddDocumento(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoDoc, ByVal nome As String, ByVal descrizione As String, ByVal dataDocumento As Date) As Integer
        ' The order must stay pw, codiceCliente, tipo, nome, descrizione, dataDocumento;
        ' reordering the array without changing the signature would mismatch the values and their
        ' element names.
        Dim results() As Object = Me.Invoke("AddDocumento", New Object() {pw, codiceCliente, tipo, nome, descrizione, dataDocumento})
        ' The Integer from element 0 is returned unchanged.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Convenience overload that forwards all six values plus a Nothing user state.
    ''' </summary>
    Public Overloads Sub AddDocumentoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoDoc, ByVal nome As String, ByVal descrizione As String, ByVal dataDocumento As Date)
        Me.AddDocumentoAsync(pw, codiceCliente, tipo, nome, descrizione, dataDocumento, Nothing)
    End Sub
    
    Public Overloads Sub AddDocumentoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoDoc, ByVal nome As String, ByVal descrizione As String, ByVal dataDocumento As Date, ByVal userState As Object)
        ' The delegate is created on the first AddDocumentoAsync call and reused afterwards.
        If (Me.AddDocumentoOperationCompleted Is Nothing) Then
            Me.AddDocumentoOperationCompleted = AddressOf Me.OnAddDocumentoOperationCompleted
        End If
        ' Sends the same six values asynchronously; the result reaches handlers through
        ' AddDocumentoCompletedEventArgs.
        Me.InvokeAsync("AddDocumento", New Object() {pw, codiceCliente, tipo, nome, descrizione, dataDocumento}, Me.AddDocumentoOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddDocumentoOperationCompleted(ByVal arg As Object)
        ' Without a handler, neither the returned Integer nor any error reaches the caller.
        If (Not (Me.AddDocumentoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddDocumentoCompleted(Me, New AddDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' GetElencoDocumenti filters only by tipo; unlike GetDocumenti it sends no customer code.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetElencoDocumenti", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetElencoDocumenti(ByVal pw As String, ByVal tipo As TipoDoc) As System.Data.DataTable
        ' Array {pw, tipo}, with tipo serialized through its TipoDoc type.
        Dim results() As Object = Me.Invoke("GetElencoDocumenti", New Object() {pw, tipo})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetElencoDocumentiAsync(ByVal pw As String, ByVal tipo As TipoDoc)
        Me.GetElencoDocumentiAsync(pw, tipo, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous GetElencoDocumenti; userState comes back in the completion args.
    ''' </summary>
    Public Overloads Sub GetElencoDocumentiAsync(ByVal pw As String, ByVal tipo As TipoDoc, ByVal userState As Object)
        ' The callback is set once and reused for later GetElencoDocumenti requests.
        If (Me.GetElencoDocumentiOperationCompleted Is Nothing) Then
            Me.GetElencoDocumentiOperationCompleted = AddressOf Me.OnGetElencoDocumentiOperationCompleted
        End If
        Me.InvokeAsync("GetElencoDocumenti", New Object() {pw, tipo}, Me.GetElencoDocumentiOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetElencoDocumentiOperationCompleted(ByVal arg As Object)
        ' The DataTable is only delivered when GetElencoDocumentiCompleted has a subscriber.
        If (Not (Me.GetElencoDocumentiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetElencoDocumentiCompleted(Me, New GetElencoDocumentiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' DeleteDocumento identifies the document by docID alone and returns an Integer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteDocumento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteDocumento(ByVal pw As String, ByVal docID As Integer) As Integer
        ' For docID = 55 the array is {pw, 55}.
        Dim results() As Object = Me.Invoke("DeleteDocumento", New Object() {pw, docID})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub DeleteDocumentoAsync(ByVal pw As String, ByVal docID As Integer)
        Me.DeleteDocumentoAsync(pw, docID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the delete and returns immediately; the outcome arrives through
    ''' DeleteDocumentoCompleted.
    ''' </summary>
    Public Overloads Sub DeleteDocumentoAsync(ByVal pw As String, ByVal docID As Integer, ByVal userState As Object)
        ' The delegate is created lazily and shared by every DeleteDocumentoAsync call on this
        ' instance.
        If (Me.DeleteDocumentoOperationCompleted Is Nothing) Then
            Me.DeleteDocumentoOperationCompleted = AddressOf Me.OnDeleteDocumentoOperationCompleted
        End If
        Me.InvokeAsync("DeleteDocumento", New Object() {pw, docID}, Me.DeleteDocumentoOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteDocumentoOperationCompleted(ByVal arg As Object)
        ' An unhandled completion hides any fault reported by the service.
        If (Not (Me.DeleteDocumentoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteDocumentoCompleted(Me, New DeleteDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up a document by three keys: clienteID, tipo and nome. The SOAP reply carries a single
    ''' Integer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDocumentoID", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDocumentoID(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As TipoDoc, ByVal nome As String) As Integer
        ' The four values go out positionally as {pw, clienteID, tipo, nome}.
        Dim results() As Object = Me.Invoke("GetDocumentoID", New Object() {pw, clienteID, tipo, nome})
        ' A Nothing element in the response array would convert to 0 here rather than raising an
        ' error.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub GetDocumentoIDAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As TipoDoc, ByVal nome As String)
        Me.GetDocumentoIDAsync(pw, clienteID, tipo, nome, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of GetDocumentoID with a caller-supplied state object.
    ''' </summary>
    Public Overloads Sub GetDocumentoIDAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As TipoDoc, ByVal nome As String, ByVal userState As Object)
        ' The callback field is assigned on first use and kept for later calls.
        If (Me.GetDocumentoIDOperationCompleted Is Nothing) Then
            Me.GetDocumentoIDOperationCompleted = AddressOf Me.OnGetDocumentoIDOperationCompleted
        End If
        Me.InvokeAsync("GetDocumentoID", New Object() {pw, clienteID, tipo, nome}, Me.GetDocumentoIDOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetDocumentoIDOperationCompleted(ByVal arg As Object)
        ' Nothing happens unless GetDocumentoIDCompleted has a handler.
        If (Not (Me.GetDocumentoIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetDocumentoIDCompleted(Me, New GetDocumentoIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes a document code and returns an Integer, the reverse direction of GetDocumentoID's
    ''' customer-to-document lookup.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetClienteFromDocumento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetClienteFromDocumento(ByVal pw As String, ByVal codiceDoc As Integer) As Integer
        ' Array {pw, codiceDoc}; the element name sent is codiceDoc.
        Dim results() As Object = Me.Invoke("GetClienteFromDocumento", New Object() {pw, codiceDoc})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub GetClienteFromDocumentoAsync(ByVal pw As String, ByVal codiceDoc As Integer)
        Me.GetClienteFromDocumentoAsync(pw, codiceDoc, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts GetClienteFromDocumento without waiting; the Integer arrives in the completion event.
    ''' </summary>
    Public Overloads Sub GetClienteFromDocumentoAsync(ByVal pw As String, ByVal codiceDoc As Integer, ByVal userState As Object)
        ' The delegate is built once and reused for every later GetClienteFromDocumentoAsync call.
        If (Me.GetClienteFromDocumentoOperationCompleted Is Nothing) Then
            Me.GetClienteFromDocumentoOperationCompleted = AddressOf Me.OnGetClienteFromDocumentoOperationCompleted
        End If
        Me.InvokeAsync("GetClienteFromDocumento", New Object() {pw, codiceDoc}, Me.GetClienteFromDocumentoOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetClienteFromDocumentoOperationCompleted(ByVal arg As Object)
        ' When no handler is attached, the looked-up value is discarded.
        If (Not (Me.GetClienteFromDocumentoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetClienteFromDocumentoCompleted(Me, New GetClienteFromDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends codiceDoc and nuovaData. The Date travels as an xs:dateTime, so its Kind decides
    ''' whether a time-zone offset is included.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateDocumento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateDocumento(ByVal pw As String, ByVal codiceDoc As Integer, ByVal nuovaData As Date) As Integer
        ' For document 55 the array is {pw, 55, nuovaData}, in signature order.
        Dim results() As Object = Me.Invoke("UpdateDocumento", New Object() {pw, codiceDoc, nuovaData})
        ' The Integer reply is returned unchanged for the caller to interpret.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub UpdateDocumentoAsync(ByVal pw As String, ByVal codiceDoc As Integer, ByVal nuovaData As Date)
        Me.UpdateDocumentoAsync(pw, codiceDoc, nuovaData, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous UpdateDocumento; the caller's state is handed back when it completes.
    ''' </summary>
    Public Overloads Sub UpdateDocumentoAsync(ByVal pw As String, ByVal codiceDoc As Integer, ByVal nuovaData As Date, ByVal userState As Object)
        ' The callback is created on the first call and reused by later UpdateDocumento requests.
        If (Me.UpdateDocumentoOperationCompleted Is Nothing) Then
            Me.UpdateDocumentoOperationCompleted = AddressOf Me.OnUpdateDocumentoOperationCompleted
        End If
        Me.InvokeAsync("UpdateDocumento", New Object() {pw, codiceDoc, nuovaData}, Me.UpdateDocumentoOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateDocumentoOperationCompleted(ByVal arg As Object)
        ' An unhandled completion drops both the result and any Error.
        If (Not (Me.UpdateDocumentoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateDocumentoCompleted(Me, New UpdateDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes only pw and a TipoDoc value and returns a single Integer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDurataTipoDocumento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDurataTipoDocumento(ByVal pw As String, ByVal tipo As TipoDoc) As Integer
        ' Array {pw, tipo}; tipo is serialized through its TipoDoc type.
        Dim results() As Object = Me.Invoke("GetDurataTipoDocumento", New Object() {pw, tipo})
        ' Element 0 is unboxed to Integer, and a Nothing element becomes 0.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Forwards to the three-argument overload with a Nothing user state.
    ''' </summary>
    Public Overloads Sub GetDurataTipoDocumentoAsync(ByVal pw As String, ByVal tipo As TipoDoc)
        Me.GetDurataTipoDocumentoAsync(pw, tipo, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous GetDurataTipoDocumento, following the same lazy-callback pattern as the other
    ''' operations.
    ''' </summary>
    Public Overloads Sub GetDurataTipoDocumentoAsync(ByVal pw As String, ByVal tipo As TipoDoc, ByVal userState As Object)
        ' The delegate field is filled on the first call and reused afterwards.
        If (Me.GetDurataTipoDocumentoOperationCompleted Is Nothing) Then
            Me.GetDurataTipoDocumentoOperationCompleted = AddressOf Me.OnGetDurataTipoDocumentoOperationCompleted
        End If
        ' Returns before the server answers; the completion is delivered to
        ' OnGetDurataTipoDocumentoOperationCompleted with the caller's userState.
        Me.InvokeAsync("GetDurataTipoDocumento", New Object() {pw, tipo}, Me.GetDurataTipoDocumentoOperationCompleted, userState)
    End Sub
    
End Class
