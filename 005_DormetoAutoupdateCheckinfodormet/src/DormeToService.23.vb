' Client-side proxy for a SOAP web service that works on orders. It adds, updates, checks and
' deletes articles and modules on an order, and updates order totals and discounts. Each remote
' operation appears three ways: a blocking function that calls Invoke and casts the first element
' of the reply, and two Async subs that call InvokeAsync with a callback built once and cached in
' a field. That callback turns the library's InvokeCompletedEventArgs into an operation-specific
' args object and raises the matching Completed event. Every operation takes the pw string first,
' followed by integer identifiers and, for some operations, a quantity, price or discount, in the
' order the service declares them.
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
    ''' Invoke reads this attribute to build the request. The action string becomes the SOAPAction
    ''' header, and both namespaces qualify the wrapper element and its children. Literal with
    ''' Wrapped means the four arguments go out as child elements named after the parameters, inside
    ''' one element named after the operation. Renaming a parameter such as quantità or pw therefore
    ''' changes the XML the server receives, even though callers still compile.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddArticoloOrdine2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddArticoloOrdine2(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer) As Integer
        ' Invoke finds this method's metadata through the name string, so the string must stay
        ' identical to the method name. The Object array is matched to the parameters by position,
        ' so its order must follow the declaration. The call blocks until the reply arrives and
        ' throws on a SOAP fault or transport failure instead of returning a value.
        Dim results() As Object = Me.Invoke("AddArticoloOrdine2", New Object() {pw, idOrdine, idArticolo, quantità})
        ' The return value sits at index 0 of the results array, ahead of any out parameters. For
        ' example, AddArticoloOrdine2(pw, 10, 5, 3) sends idOrdine 10, idArticolo 5 and quantità
        ' 3, and returns whatever integer the server writes in its response element, unchanged.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState. Completed handlers then cannot tell
    ''' two pending calls of this operation apart by their state object.
    ''' </summary>
    Public Overloads Sub AddArticoloOrdine2Async(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer)
        Me.AddArticoloOrdine2Async(pw, idOrdine, idArticolo, quantità, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState is not sent to the server. The library keeps it with the pending operation and
    ''' hands it back as UserState in the Completed args, so a caller can match each event to its
    ''' request; CancelAsync also identifies the call by it.
    ''' </summary>
    Public Overloads Sub AddArticoloOrdine2Async(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal userState As Object)
        ' The delegate is created on the first asynchronous call and kept in the field. Later
        ' calls reuse the same instance instead of allocating a new one per request.
        If (Me.AddArticoloOrdine2OperationCompleted Is Nothing) Then
            Me.AddArticoloOrdine2OperationCompleted = AddressOf Me.OnAddArticoloOrdine2OperationCompleted
        End If
        ' InvokeAsync returns at once. The library later calls the stored callback on the
        ' synchronization context that was current when this line ran, such as a Windows Forms UI
        ' thread. Faults and network errors are not thrown here; they come back through the Error
        ' property of the callback's argument.
        Me.InvokeAsync("AddArticoloOrdine2", New Object() {pw, idOrdine, idArticolo, quantità}, Me.AddArticoloOrdine2OperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per completed asynchronous AddArticoloOrdine2 call made through this instance,
    ''' whether the call succeeded, failed or was cancelled.
    ''' </summary>
    Private Sub OnAddArticoloOrdine2OperationCompleted(ByVal arg As Object)
        ' Tests the event's hidden backing delegate for subscribers. With none attached, the
        ' outcome, including any error, is dropped without building an args object.
        If (Not (Me.AddArticoloOrdine2CompletedEvent) Is Nothing) Then
            ' The argument arrives typed as Object because the callback has the SendOrPostCallback
            ' signature. The cast recovers the Results, Error, Cancelled and UserState values the
            ' library filled in.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' All four values pass unchanged into the operation-specific args, which receive the
            ' raw results array. Subscribers should look at Error and Cancelled before relying on
            ' any result.
            RaiseEvent AddArticoloOrdine2Completed(Me, New AddArticoloOrdine2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same wrapped literal layout as above; here the wrapper carries pw, idOrdine and idModulo,
    ''' and the integer in the reply is returned as received.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddArticoloModulo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddArticoloModulo(ByVal pw As String, ByVal idOrdine As Integer, ByVal idModulo As Integer) As Integer
        ' Three arguments in declared order. The array is typed Object, so the compiler cannot
        ' catch a swapped or mistyped value here.
        Dim results() As Object = Me.Invoke("AddArticoloModulo", New Object() {pw, idOrdine, idModulo})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub AddArticoloModuloAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idModulo As Integer)
        Me.AddArticoloModuloAsync(pw, idOrdine, idModulo, Nothing)
    End Sub
    
    ''' <summary>
    ''' Each operation has its own cached callback field and its own handler. Adding a new operation
    ''' means creating a new field, handler and event rather than sharing these.
    ''' </summary>
    Public Overloads Sub AddArticoloModuloAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idModulo As Integer, ByVal userState As Object)
        If (Me.AddArticoloModuloOperationCompleted Is Nothing) Then
            Me.AddArticoloModuloOperationCompleted = AddressOf Me.OnAddArticoloModuloOperationCompleted
        End If
        ' The name string selects both the remote operation and the local method whose attribute
        ' shapes the request. It must agree with the method declared above.
        Me.InvokeAsync("AddArticoloModulo", New Object() {pw, idOrdine, idModulo}, Me.AddArticoloModuloOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddArticoloModuloOperationCompleted(ByVal arg As Object)
        ' If nothing handles AddArticoloModuloCompleted, the reply to an asynchronous
        ' AddArticoloModulo is discarded silently.
        If (Not (Me.AddArticoloModuloCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddArticoloModuloCompleted(Me, New AddArticoloModuloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike the scalar operations, the reply element holds a whole DataTable. Its schema and rows
    ''' are read from the response, so column names and types are set by the server, not by this
    ''' client.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDettaglioOrdineModuli", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDettaglioOrdineModuli(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceArticolo As Integer) As System.Data.DataTable
        Dim results() As Object = Me.Invoke("GetDettaglioOrdineModuli", New Object() {pw, codiceOrdine, codiceArticolo})
        ' Reference-type cast: if the reply carries no table, results(0) is Nothing and the caller
        ' receives Nothing, not an empty table, so callers should test for it.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetDettaglioOrdineModuliAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceArticolo As Integer)
        Me.GetDettaglioOrdineModuliAsync(pw, codiceOrdine, codiceArticolo, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of the table query. The table arrives inside the Completed args, not as a
    ''' return value.
    ''' </summary>
    Public Overloads Sub GetDettaglioOrdineModuliAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceArticolo As Integer, ByVal userState As Object)
        If (Me.GetDettaglioOrdineModuliOperationCompleted Is Nothing) Then
            Me.GetDettaglioOrdineModuliOperationCompleted = AddressOf Me.OnGetDettaglioOrdineModuliOperationCompleted
        End If
        ' codiceOrdine precedes codiceArticolo in the array, matching the parameter order the
        ' server binds by element name.
        Me.InvokeAsync("GetDettaglioOrdineModuli", New Object() {pw, codiceOrdine, codiceArticolo}, Me.GetDettaglioOrdineModuliOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetDettaglioOrdineModuliOperationCompleted(ByVal arg As Object)
        ' Same subscriber check as the other handlers. A large table is still downloaded and
        ' deserialized even when no one listens, because the check only runs after the call
        ' completes.
        If (Not (Me.GetDettaglioOrdineModuliCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetDettaglioOrdineModuliCompleted(Me, New GetDettaglioOrdineModuliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Shares its parameters with GetDettaglioOrdineModuli, but this operation removes rows instead
    ''' of reading them. Both are picked only by the name string and action, so copying one call
    ''' site to the other changes a read into a delete.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteDettaglioOrdineModuli", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteDettaglioOrdineModuli(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceArticolo As Integer) As Integer
        Dim results() As Object = Me.Invoke("DeleteDettaglioOrdineModuli", New Object() {pw, codiceOrdine, codiceArticolo})
        ' The integer reply is passed through as is; this code gives no meaning to zero or
        ' negative values.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub DeleteDettaglioOrdineModuliAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceArticolo As Integer)
        Me.DeleteDettaglioOrdineModuliAsync(pw, codiceOrdine, codiceArticolo, Nothing)
    End Sub
    
    Public Overloads Sub DeleteDettaglioOrdineModuliAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceArticolo As Integer, ByVal userState As Object)
        If (Me.DeleteDettaglioOrdineModuliOperationCompleted Is Nothing) Then
            Me.DeleteDettaglioOrdineModuliOperationCompleted = AddressOf Me.OnDeleteDettaglioOrdineModuliOperationCompleted
        End If
        ' Passing the same non-Nothing userState to two pending calls lets the library reject the
        ' second, so distinct state objects are needed for overlapping deletes.
        Me.InvokeAsync("DeleteDettaglioOrdineModuli", New Object() {pw, codiceOrdine, codiceArticolo}, Me.DeleteDettaglioOrdineModuliOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteDettaglioOrdineModuliOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteDettaglioOrdineModuliCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteDettaglioOrdineModuliCompleted(Me, New DeleteDettaglioOrdineModuliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Differs from DeleteDettaglioOrdineModuli only by its operation name, action and third
    ''' parameter, codiceModulo instead of codiceArticolo. Because both take three integers, calling
    ''' the wrong one still compiles but sends the id to the other server method.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteDettaglioOrdineModulo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteDettaglioOrdineModulo(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceModulo As Integer) As Integer
        ' The third element is the module code, serialized under the element name codiceModulo.
        Dim results() As Object = Me.Invoke("DeleteDettaglioOrdineModulo", New Object() {pw, codiceOrdine, codiceModulo})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub DeleteDettaglioOrdineModuloAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceModulo As Integer)
        Me.DeleteDettaglioOrdineModuloAsync(pw, codiceOrdine, codiceModulo, Nothing)
    End Sub
    
    Public Overloads Sub DeleteDettaglioOrdineModuloAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceModulo As Integer, ByVal userState As Object)
        If (Me.DeleteDettaglioOrdineModuloOperationCompleted Is Nothing) Then
            Me.DeleteDettaglioOrdineModuloOperationCompleted = AddressOf Me.OnDeleteDettaglioOrdineModuloOperationCompleted
        End If
        ' Same asynchronous pattern. The result is delivered only through
        ' DeleteDettaglioOrdineModuloCompleted.
        Me.InvokeAsync("DeleteDettaglioOrdineModulo", New Object() {pw, codiceOrdine, codiceModulo}, Me.DeleteDettaglioOrdineModuloOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteDettaglioOrdineModuloOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteDettaglioOrdineModuloCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteDettaglioOrdineModuloCompleted(Me, New DeleteDettaglioOrdineModuloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike most operations here, the article id comes before the order id, and a customer id
    ''' sits between them. All three are Integer, so a call like IsArticoloOrdinabile(pw, ordine, 7,
    ''' articolo) compiles yet asks about the wrong records.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsArticoloOrdinabile", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsArticoloOrdinabile(ByVal pw As String, ByVal articoloID As Integer, ByVal clienteID As Integer, ByVal ordineID As Integer) As Boolean
        Dim results() As Object = Me.Invoke("IsArticoloOrdinabile", New Object() {pw, articoloID, clienteID, ordineID})
        ' The xs:boolean reply becomes True or False. There is no third value for an unknown
        ' answer: a failure surfaces only as an exception from Invoke.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub IsArticoloOrdinabileAsync(ByVal pw As String, ByVal articoloID As Integer, ByVal clienteID As Integer, ByVal ordineID As Integer)
        Me.IsArticoloOrdinabileAsync(pw, articoloID, clienteID, ordineID, Nothing)
    End Sub
    
    Public Overloads Sub IsArticoloOrdinabileAsync(ByVal pw As String, ByVal articoloID As Integer, ByVal clienteID As Integer, ByVal ordineID As Integer, ByVal userState As Object)
        If (Me.IsArticoloOrdinabileOperationCompleted Is Nothing) Then
            Me.IsArticoloOrdinabileOperationCompleted = AddressOf Me.OnIsArticoloOrdinabileOperationCompleted
        End If
        ' Array order is articoloID, clienteID, ordineID, mirroring the parameter list rather than
        ' the order-first layout of the other calls.
        Me.InvokeAsync("IsArticoloOrdinabile", New Object() {pw, articoloID, clienteID, ordineID}, Me.IsArticoloOrdinabileOperationCompleted, userState)
    End Sub
    
    Private Sub OnIsArticoloOrdinabileOperationCompleted(ByVal arg As Object)
        If (Not (Me.IsArticoloOrdinabileCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent IsArticoloOrdinabileCompleted(Me, New IsArticoloOrdinabileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' prezzo is Decimal and sconto is Double, so they travel as xs:decimal and xs:double. A price
    ''' such as 12.30 keeps its exact base-10 digits, while a discount such as 0.1 is sent as the
    ''' nearest binary double.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateArticoloOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateArticoloOrdine(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal prezzo As Decimal, ByVal sconto As Double) As Integer
        ' With six arguments, this is the longest array in the class. Swapping prezzo and sconto,
        ' or quantità and idArticolo, is not caught by the compiler because every element is typed
        ' Object.
        Dim results() As Object = Me.Invoke("UpdateArticoloOrdine", New Object() {pw, idOrdine, idArticolo, quantità, prezzo, sconto})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub UpdateArticoloOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal prezzo As Decimal, ByVal sconto As Double)
        Me.UpdateArticoloOrdineAsync(pw, idOrdine, idArticolo, quantità, prezzo, sconto, Nothing)
    End Sub
    
    Public Overloads Sub UpdateArticoloOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal userState As Object)
        If (Me.UpdateArticoloOrdineOperationCompleted Is Nothing) Then
            Me.UpdateArticoloOrdineOperationCompleted = AddressOf Me.OnUpdateArticoloOrdineOperationCompleted
        End If
        ' The Decimal and Double values are captured into the array when this line runs. Changing
        ' the caller's variables afterwards does not alter the request.
        Me.InvokeAsync("UpdateArticoloOrdine", New Object() {pw, idOrdine, idArticolo, quantità, prezzo, sconto}, Me.UpdateArticoloOrdineOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateArticoloOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateArticoloOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateArticoloOrdineCompleted(Me, New UpdateArticoloOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' A separate remote operation from UpdateArticoloOrdine, with its own action and wrapper
    ''' element. It sends only the quantity and carries no price or discount.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateArticoloOrdine2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateArticoloOrdine2(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer) As Integer
        ' Four arguments, laid out like AddArticoloOrdine2, so the two calls differ only in the
        ' operation name string.
        Dim results() As Object = Me.Invoke("UpdateArticoloOrdine2", New Object() {pw, idOrdine, idArticolo, quantità})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub UpdateArticoloOrdine2Async(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer)
        Me.UpdateArticoloOrdine2Async(pw, idOrdine, idArticolo, quantità, Nothing)
    End Sub
    
    Public Overloads Sub UpdateArticoloOrdine2Async(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal userState As Object)
        If (Me.UpdateArticoloOrdine2OperationCompleted Is Nothing) Then
            Me.UpdateArticoloOrdine2OperationCompleted = AddressOf Me.OnUpdateArticoloOrdine2OperationCompleted
        End If
        ' The state object given here is the one returned in UpdateArticoloOrdine2Completed,
        ' letting callers tell it apart from the six-argument update.
        Me.InvokeAsync("UpdateArticoloOrdine2", New Object() {pw, idOrdine, idArticolo, quantità}, Me.UpdateArticoloOrdine2OperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateArticoloOrdine2OperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdateArticoloOrdine2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdateArticoloOrdine2Completed(Me, New UpdateArticoloOrdine2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Reports whether an article is on an order, taking the order id first, unlike
    ''' IsArticoloOrdinabile.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsArticoloPresente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsArticoloPresente(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer) As Boolean
        Dim results() As Object = Me.Invoke("IsArticoloPresente", New Object() {pw, idOrdine, idArticolo})
        ' The Boolean comes straight from the reply. False covers every case where the server
        ' answers false, with no separate signal for a missing order.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub IsArticoloPresenteAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer)
        Me.IsArticoloPresenteAsync(pw, idOrdine, idArticolo, Nothing)
    End Sub
    
    Public Overloads Sub IsArticoloPresenteAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal userState As Object)
        If (Me.IsArticoloPresenteOperationCompleted Is Nothing) Then
            Me.IsArticoloPresenteOperationCompleted = AddressOf Me.OnIsArticoloPresenteOperationCompleted
        End If
        ' Asynchronous form. The Boolean is available only through IsArticoloPresenteCompleted.
        Me.InvokeAsync("IsArticoloPresente", New Object() {pw, idOrdine, idArticolo}, Me.IsArticoloPresenteOperationCompleted, userState)
    End Sub
    
    Private Sub OnIsArticoloPresenteOperationCompleted(ByVal arg As Object)
        If (Not (Me.IsArticoloPresenteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent IsArticoloPresenteCompleted(Me, New IsArticoloPresenteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The operation name, action and method name all contain the accented à. The string given to
    ''' Invoke must match the method name character for character, and the source encoding must
    ''' preserve it.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/QuantitàOrdinata", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function QuantitàOrdinata(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer) As Integer
        ' Same idOrdine, idArticolo order as IsArticoloPresente, so the two calls can share
        ' argument values.
        Dim results() As Object = Me.Invoke("QuantitàOrdinata", New Object() {pw, idOrdine, idArticolo})
        ' The ordered quantity is returned as the Integer from the reply, with no adjustment on
        ' the client.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub QuantitàOrdinataAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer)
        Me.QuantitàOrdinataAsync(pw, idOrdine, idArticolo, Nothing)
    End Sub
    
    Public Overloads Sub QuantitàOrdinataAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal userState As Object)
        If (Me.QuantitàOrdinataOperationCompleted Is Nothing) Then
            Me.QuantitàOrdinataOperationCompleted = AddressOf Me.OnQuantitàOrdinataOperationCompleted
        End If
        ' The accented name is passed to InvokeAsync exactly as in the synchronous call. Any
        ' mismatch makes the library unable to find the method metadata.
        Me.InvokeAsync("QuantitàOrdinata", New Object() {pw, idOrdine, idArticolo}, Me.QuantitàOrdinataOperationCompleted, userState)
    End Sub
    
    Private Sub OnQuantitàOrdinataOperationCompleted(ByVal arg As Object)
        If (Not (Me.QuantitàOrdinataCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent QuantitàOrdinataCompleted(Me, New QuantitàOrdinataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes only the order id and returns the server's Boolean verdict for the order-wide update.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AggiornaOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AggiornaOrdine(ByVal pw As String, ByVal ordineID As Integer) As Boolean
        Dim results() As Object = Me.Invoke("AggiornaOrdine", New Object() {pw, ordineID})
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub AggiornaOrdineAsync(ByVal pw As String, ByVal ordineID As Integer)
        Me.AggiornaOrdineAsync(pw, ordineID, Nothing)
    End Sub
    
    Public Overloads Sub AggiornaOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
        If (Me.AggiornaOrdineOperationCompleted Is Nothing) Then
            Me.AggiornaOrdineOperationCompleted = AddressOf Me.OnAggiornaOrdineOperationCompleted
        End If
        ' Two-element array: pw, then ordineID.
        Me.InvokeAsync("AggiornaOrdine", New Object() {pw, ordineID}, Me.AggiornaOrdineOperationCompleted, userState)
    End Sub
    
    Private Sub OnAggiornaOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.AggiornaOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AggiornaOrdineCompleted(Me, New AggiornaOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' importoSconto is Decimal, so an amount such as 5.50 is sent as exact base-10 digits. It
    ''' applies to the whole order identified by ordineID.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ImpostaScontoArticoliMultipli", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ImpostaScontoArticoliMultipli(ByVal pw As String, ByVal ordineID As Integer, ByVal importoSconto As Decimal) As Boolean
        Dim results() As Object = Me.Invoke("ImpostaScontoArticoliMultipli", New Object() {pw, ordineID, importoSconto})
        ' True or False as sent by the server; this client adds no interpretation.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub ImpostaScontoArticoliMultipliAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal importoSconto As Decimal)
        Me.ImpostaScontoArticoliMultipliAsync(pw, ordineID, importoSconto, Nothing)
    End Sub
    
    Public Overloads Sub ImpostaScontoArticoliMultipliAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal importoSconto As Decimal, ByVal userState As Object)
        If (Me.ImpostaScontoArticoliMultipliOperationCompleted Is Nothing) Then
            Me.ImpostaScontoArticoliMultipliOperationCompleted = AddressOf Me.OnImpostaScontoArticoliMultipliOperationCompleted
        End If
        ' The Decimal is boxed into the Object array here. The serializer writes it as xs:decimal
        ' from its runtime type.
        Me.InvokeAsync("ImpostaScontoArticoliMultipli", New Object() {pw, ordineID, importoSconto}, Me.ImpostaScontoArticoliMultipliOperationCompleted, userState)
    End Sub
    
    Private Sub OnImpostaScontoArticoliMultipliOperationCompleted(ByVal arg As Object)
        If (Not (Me.ImpostaScontoArticoliMultipliCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ImpostaScontoArticoliMultipliCompleted(Me, New ImpostaScontoArticoliMultipliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Removes one article from an order, with the order id before the article id, in the same
    ''' layout as QuantitàOrdinata.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteArticoloOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteArticoloOrdine(ByVal pw As String, ByVal ordineID As Integer, ByVal articoloID As Integer) As Integer
        Dim results() As Object = Me.Invoke("DeleteArticoloOrdine", New Object() {pw, ordineID, articoloID})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub DeleteArticoloOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal articoloID As Integer)
        Me.DeleteArticoloOrdineAsync(pw, ordineID, articoloID, Nothing)
    End Sub
    
    Public Overloads Sub DeleteArticoloOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal articoloID As Integer, ByVal userState As Object)
        If (Me.DeleteArticoloOrdineOperationCompleted Is Nothing) Then
            Me.DeleteArticoloOrdineOperationCompleted = AddressOf Me.OnDeleteArticoloOrdineOperationCompleted
        End If
        ' The Completed event for this call receives the raw Integer reply inside its args.
        Me.InvokeAsync("DeleteArticoloOrdine", New Object() {pw, ordineID, articoloID}, Me.DeleteArticoloOrdineOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteArticoloOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteArticoloOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteArticoloOrdineCompleted(Me, New DeleteArticoloOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Acts on every article of the order at once, with only the order id as a key. There is no
    ''' per-article argument to narrow it.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteAllArticoliOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DeleteAllArticoliOrdine(ByVal pw As String, ByVal ordineID As Integer) As Integer
        Dim results() As Object = Me.Invoke("DeleteAllArticoliOrdine", New Object() {pw, ordineID})
        ' The integer reply is returned unchanged, and no meaning is assumed for its value.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub DeleteAllArticoliOrdineAsync(ByVal pw As String, ByVal ordineID As Integer)
        Me.DeleteAllArticoliOrdineAsync(pw, ordineID, Nothing)
    End Sub
    
    Public Overloads Sub DeleteAllArticoliOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
        If (Me.DeleteAllArticoliOrdineOperationCompleted Is Nothing) Then
            Me.DeleteAllArticoliOrdineOperationCompleted = AddressOf Me.OnDeleteAllArticoliOrdineOperationCompleted
        End If
        ' Two-element array. A wrong ordineID here affects the whole order, so callers should pass
        ' a distinct userState if they need to confirm which order completed.
        Me.InvokeAsync("DeleteAllArticoliOrdine", New Object() {pw, ordineID}, Me.DeleteAllArticoliOrdineOperationCompleted, userState)
    End Sub
    
    Private Sub OnDeleteAllArticoliOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.DeleteAllArticoliOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DeleteAllArticoliOrdineCompleted(Me, New DeleteAllArticoliOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the order total as Decimal, so an amount such as 19.99 reaches the client without
    ''' conversion to a binary fraction.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ImportoTotaleArticoliOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ImportoTotaleArticoliOrdine(ByVal pw As String, ByVal ordineID As Integer) As Decimal
        Dim results() As Object = Me.Invoke("ImportoTotaleArticoliOrdine", New Object() {pw, ordineID})
        ' Unboxes the Decimal at index 0 of the reply. The value is exact as long as the server
        ' sends it as xs:decimal.
        Return CType(results(0),Decimal)
    End Function
    
    ''' <summary>
    ''' Overload without state; completion is reported through the handler assigned below.
    ''' </summary>
    Public Overloads Sub ImportoTotaleArticoliOrdineAsync(ByVal pw As String, ByVal ordineID As Integer)
        Me.ImportoTotaleArticoliOrdineAsync(pw, ordineID, Nothing)
    End Sub
    
    Public Overloads Sub ImportoTotaleArticoliOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
        ' Like the other operations, the callback is built on first use and cached in its own
        ' field.
        If (Me.ImportoTotaleArticoliOrdineOperationCompleted Is Nothing) Then
            Me.ImportoTotaleArticoliOrdineOperationCompleted = AddressOf Me.OnImportoTotaleArticoliOrdineOperationCompleted
        End If
        ' The reply reaches OnImportoTotaleArticoliOrdineOperationCompleted through the cached
        ' delegate, with userState handed back unchanged.
        Me.InvokeAsync("ImportoTotaleArticoliOrdine", New Object() {pw, ordineID}, Me.ImportoTotaleArticoliOrdineOperationCompleted, userState)
    End Sub
    
End Class
