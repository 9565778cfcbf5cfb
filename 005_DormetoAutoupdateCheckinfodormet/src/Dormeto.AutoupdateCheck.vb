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
    ''' The whole file goes in a single request with no chunking, so the full array is held in
    ''' memory and sent at once.
    ''' </summary>
    Public Overloads Sub UploadRUFileAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal fileData() As Byte, ByVal fileName As String, ByVal sendEmail As Integer, ByVal userState As Object)
        ' The completion delegate is created on the first asynchronous call and kept in a
        ' field for every later call of this operation. Calls running at the same time
        ' therefore share one callback and are told apart only by their userState.
        If (Me.UploadRUFileOperationCompleted Is Nothing) Then
            ' AddressOf here yields a SendOrPostCallback, the delegate type InvokeAsync expects.
            ' Two threads might both find the field empty and both assign it. Both delegates point
            ' at the same method, so whichever write wins, completions still reach
            ' OnUploadRUFileOperationCompleted.
            Me.UploadRUFileOperationCompleted = AddressOf Me.OnUploadRUFileOperationCompleted
        End If
        ' The values are matched to the operation's parameters by position, so this array must
        ' list them in the same order as the method signature. fileData travels as base64 text
        ' inside the same message, so the body grows by about a third: a 3,000,000-byte file
        ' becomes 4,000,000 characters.
        Me.InvokeAsync("UploadRUFile", New Object() {pw, idCliente, fileData, fileName, sendEmail}, Me.UploadRUFileOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' InvokeAsync captures the caller's synchronization context when the call starts and posts
    ''' this callback back through it. In a Windows Forms or WPF application, the handler therefore
    ''' runs on the thread that started the call and may touch controls directly. Without such a
    ''' context, it runs on a thread-pool thread.
    ''' </summary>
    Private Sub OnUploadRUFileOperationCompleted(ByVal arg As Object)
        ' The event is raised only when a handler is attached. With no subscriber, the result
        ' is dropped without notice, and so is any error the call produced, because
        ' InvokeAsync reports failures through the Error property instead of throwing.
        If (Not (Me.UploadRUFileCompletedEvent) Is Nothing) Then
            ' InvokeAsync always passes an InvokeCompletedEventArgs to this callback, so the
            ' cast holds. Results is forwarded even when Error is set, and in that case it
            ' carries no usable value.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' RaiseEvent would do nothing by itself when no handler is attached. The test above
            ' exists so that the event-args object is not built for nobody. Attached handlers run
            ' one after another on this callback's thread, in the order they were added.
            RaiseEvent UploadRUFileCompleted(Me, New UploadRUFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The first string is sent as the SOAPAction header, and the namespaces fix the names of
    ''' the request and response elements. Both must match the service description, or the
    ''' server will not route the call to this operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetInfoLicenze", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetInfoLicenze(ByVal pw As String, ByVal clienteID As Integer) As System.Data.DataTable
        ' Invoke blocks until the reply arrives or the client's Timeout runs out. results(0)
        ' holds the return value because the operation has no out or ref parameters.
        Dim results() As Object = Me.Invoke("GetInfoLicenze", New Object() {pw, clienteID})
        ' CType passes Nothing through unchanged, so an empty response yields Nothing and
        ' callers must check for it before reading rows.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetInfoLicenzeAsync(ByVal pw As String, ByVal clienteID As Integer)
        ' Passing Nothing as userState leaves the call without a token. Neither CancelAsync
        ' nor the Completed handler can then tell it apart from another call of the same
        ' operation running at the same time.
        Me.GetInfoLicenzeAsync(pw, clienteID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Every overload that takes userState follows the same two steps. It makes sure the shared
    ''' completion delegate exists, then passes the positional argument array to InvokeAsync.
    ''' InvokeAsync returns at once and later calls that delegate once with the outcome, so the
    ''' licence table reaches the caller only through the GetInfoLicenzeCompleted event.
    ''' </summary>
    Public Overloads Sub GetInfoLicenzeAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.GetInfoLicenzeOperationCompleted Is Nothing) Then
            Me.GetInfoLicenzeOperationCompleted = AddressOf Me.OnGetInfoLicenzeOperationCompleted
        End If
        ' pw and clienteID must stay in the same order as in GetInfoLicenze above. The DataTable
        ' from the reply arrives later inside Results, never as a return value of this method.
        Me.InvokeAsync("GetInfoLicenze", New Object() {pw, clienteID}, Me.GetInfoLicenzeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Every completion callback in this class has the same shape. It takes apart the
    ''' InvokeCompletedEventArgs and rewraps Results, Error, Cancelled and UserState into the
    ''' event-args type of its own operation, so each event carries its own type.
    ''' </summary>
    Private Sub OnGetInfoLicenzeOperationCompleted(ByVal arg As Object)
        ' GetInfoLicenzeCompletedEvent is the hidden delegate field that Visual Basic creates for
        ' the GetInfoLicenzeCompleted event. Reading it is the only way in VB to learn whether any
        ' handler is attached.
        If (Not (Me.GetInfoLicenzeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetInfoLicenzeCompleted(Me, New GetInfoLicenzeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' With Literal use and the Wrapped style, the arguments travel inside one wrapper element
    ''' named after the operation. Each argument is a child element named after its parameter, so
    ''' renaming pw or any other parameter in this class changes the XML sent, and the server no
    ''' longer finds the value under the old name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetUtilizziImpropri", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetUtilizziImpropri(ByVal pw As String) As System.Data.DataTable
        ' The request carries pw alone, so the argument array has a single element, and no client
        ' or order number is sent with it.
        Dim results() As Object = Me.Invoke("GetUtilizziImpropri", New Object() {pw})
        ' The DataTable is rebuilt on the client from the schema and rows that come back in the
        ' reply. It is not linked to any database connection, so changing its rows changes nothing
        ' on the server.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetUtilizziImpropriAsync(ByVal pw As String)
        Me.GetUtilizziImpropriAsync(pw, Nothing)
    End Sub
    
    Public Overloads Sub GetUtilizziImpropriAsync(ByVal pw As String, ByVal userState As Object)
        If (Me.GetUtilizziImpropriOperationCompleted Is Nothing) Then
            Me.GetUtilizziImpropriOperationCompleted = AddressOf Me.OnGetUtilizziImpropriOperationCompleted
        End If
        ' Adding a parameter to this operation means extending this array and the one in the
        ' synchronous method above in the same position. The compiler checks neither against the
        ' signature.
        Me.InvokeAsync("GetUtilizziImpropri", New Object() {pw}, Me.GetUtilizziImpropriOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' No handler exception is caught here. If a GetUtilizziImpropriCompleted handler throws, the
    ''' exception leaves this callback on whichever thread is running it.
    ''' </summary>
    Private Sub OnGetUtilizziImpropriOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetUtilizziImpropriCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetUtilizziImpropriCompleted(Me, New GetUtilizziImpropriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Every operation's action string is the shared namespace with the operation name appended. A
    ''' new operation copied from this one needs the action string, the request and response
    ''' namespaces and the name passed to Invoke and InvokeAsync all kept in agreement.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsClienteSenzaAttivazioni", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsClienteSenzaAttivazioni(ByVal pw As String, ByVal clienteID As Integer) As Boolean
        ' Invoke throws a SoapException when the server returns a fault and a WebException when
        ' the HTTP exchange itself fails. Neither is caught in this class, so both reach whoever
        ' called IsClienteSenzaAttivazioni.
        Dim results() As Object = Me.Invoke("IsClienteSenzaAttivazioni", New Object() {pw, clienteID})
        ' Under Option Strict Off, a Nothing in results(0) would become False instead of
        ' raising an error. A missing value therefore reads the same as a negative answer.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub IsClienteSenzaAttivazioniAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.IsClienteSenzaAttivazioniAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub IsClienteSenzaAttivazioniAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.IsClienteSenzaAttivazioniOperationCompleted Is Nothing) Then
            Me.IsClienteSenzaAttivazioniOperationCompleted = AddressOf Me.OnIsClienteSenzaAttivazioniOperationCompleted
        End If
        ' The Boolean result cannot be returned from here, because InvokeAsync comes back before
        ' the reply does. It is available only inside the IsClienteSenzaAttivazioniCompleted
        ' handler.
        Me.InvokeAsync("IsClienteSenzaAttivazioni", New Object() {pw, clienteID}, Me.IsClienteSenzaAttivazioniOperationCompleted, userState)
    End Sub
    
    Private Sub OnIsClienteSenzaAttivazioniOperationCompleted(ByVal arg As Object)
        If (Not (Me.IsClienteSenzaAttivazioniCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' If CancelAsync is called with this call's userState before the reply arrives, the
            ' request is abandoned and this event is still raised, with Cancelled set to True.
            RaiseEvent IsClienteSenzaAttivazioniCompleted(Me, New IsClienteSenzaAttivazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' LicenseExists, CreaContrattoLicenza and InviaContratto take the same three values: pw,
    ''' clienteID and softwareID. All three build the same argument array and differ only in
    ''' operation name and return type.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/LicenseExists", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function LicenseExists(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer) As Boolean
        ' clienteID and softwareID are both Integer and are sent by position. Swapping them at
        ' a call site compiles but asks about a different licence.
        Dim results() As Object = Me.Invoke("LicenseExists", New Object() {pw, clienteID, softwareID})
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub LicenseExistsAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer)
        Me.LicenseExistsAsync(pw, clienteID, softwareID, Nothing)
    End Sub
    
    Public Overloads Sub LicenseExistsAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal userState As Object)
        If (Me.LicenseExistsOperationCompleted Is Nothing) Then
            Me.LicenseExistsOperationCompleted = AddressOf Me.OnLicenseExistsOperationCompleted
        End If
        ' softwareID must stay the third element, after clienteID, to match the parameter order of
        ' LicenseExists.
        Me.InvokeAsync("LicenseExists", New Object() {pw, clienteID, softwareID}, Me.LicenseExistsOperationCompleted, userState)
    End Sub
    
    Private Sub OnLicenseExistsOperationCompleted(ByVal arg As Object)
        If (Not (Me.LicenseExistsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent LicenseExistsCompleted(Me, New LicenseExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Each request is independent. The proxy keeps no state between calls except the cached
    ''' completion delegates, so any order required between operations must be kept by the caller.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreaContrattoLicenza", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CreaContrattoLicenza(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer) As String
        Dim results() As Object = Me.Invoke("CreaContrattoLicenza", New Object() {pw, clienteID, softwareID})
        ' A Nothing string passes through CType unchanged, so callers receive Nothing rather
        ' than an empty string when the reply has no value.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub CreaContrattoLicenzaAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer)
        Me.CreaContrattoLicenzaAsync(pw, clienteID, softwareID, Nothing)
    End Sub
    
    Public Overloads Sub CreaContrattoLicenzaAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal userState As Object)
        If (Me.CreaContrattoLicenzaOperationCompleted Is Nothing) Then
            Me.CreaContrattoLicenzaOperationCompleted = AddressOf Me.OnCreaContrattoLicenzaOperationCompleted
        End If
        ' The contract string that CreaContrattoLicenza returns reaches callers of this overload
        ' only through the CreaContrattoLicenzaCompleted event. Callers should check Error before
        ' reading it.
        Me.InvokeAsync("CreaContrattoLicenza", New Object() {pw, clienteID, softwareID}, Me.CreaContrattoLicenzaOperationCompleted, userState)
    End Sub
    
    Private Sub OnCreaContrattoLicenzaOperationCompleted(ByVal arg As Object)
        If (Not (Me.CreaContrattoLicenzaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CreaContrattoLicenzaCompleted(Me, New CreaContrattoLicenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/InviaContratto", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function InviaContratto(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer) As Boolean
        ' The reply to InviaContratto is a single Boolean. Any reason for a False answer does not
        ' come back through this method; only a fault, raised as an exception, carries more
        ' detail.
        Dim results() As Object = Me.Invoke("InviaContratto", New Object() {pw, clienteID, softwareID})
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub InviaContrattoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer)
        Me.InviaContrattoAsync(pw, clienteID, softwareID, Nothing)
    End Sub
    
    Public Overloads Sub InviaContrattoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal userState As Object)
        If (Me.InviaContrattoOperationCompleted Is Nothing) Then
            Me.InviaContrattoOperationCompleted = AddressOf Me.OnInviaContrattoOperationCompleted
        End If
        ' The three values go in the same order as in InviaContratto above. A caller that needs
        ' the outcome must subscribe to InviaContrattoCompleted before making this call, or the
        ' answer is dropped.
        Me.InvokeAsync("InviaContratto", New Object() {pw, clienteID, softwareID}, Me.InviaContrattoOperationCompleted, userState)
    End Sub
    
    Private Sub OnInviaContrattoOperationCompleted(ByVal arg As Object)
        If (Not (Me.InviaContrattoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent InviaContrattoCompleted(Me, New InviaContrattoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' This method and the two after it name their Integer values userID and swID, where the
    ''' licence methods above use clienteID and softwareID. Because the wrapped style sends
    ''' parameter names as element names, each method's names must match its own operation in the
    ''' service description, not each other.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetSoftwareTempo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub SetSoftwareTempo(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer, ByVal dataScadenza As Date)
        ' The result array is ignored because the operation has no return value. A server
        ' fault surfaces as an exception from Invoke, so a normal return is the only sign that
        ' the date was accepted.
        Me.Invoke("SetSoftwareTempo", New Object() {pw, userID, swID, dataScadenza})
    End Sub
    
    Public Overloads Sub SetSoftwareTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer, ByVal dataScadenza As Date)
        Me.SetSoftwareTempoAsync(pw, userID, swID, dataScadenza, Nothing)
    End Sub
    
    Public Overloads Sub SetSoftwareTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer, ByVal dataScadenza As Date, ByVal userState As Object)
        If (Me.SetSoftwareTempoOperationCompleted Is Nothing) Then
            Me.SetSoftwareTempoOperationCompleted = AddressOf Me.OnSetSoftwareTempoOperationCompleted
        End If
        ' dataScadenza is boxed into the Object array and written as an XML dateTime, so its
        ' time-of-day part travels with it. A value built from a calendar date alone goes out at
        ' midnight.
        Me.InvokeAsync("SetSoftwareTempo", New Object() {pw, userID, swID, dataScadenza}, Me.SetSoftwareTempoOperationCompleted, userState)
    End Sub
    
    Private Sub OnSetSoftwareTempoOperationCompleted(ByVal arg As Object)
        If (Not (Me.SetSoftwareTempoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' SetSoftwareTempo returns nothing, so its completion uses the plain
            ' AsyncCompletedEventArgs, which has no Result. Only Error and Cancelled show
            ' whether the expiry date was stored.
            RaiseEvent SetSoftwareTempoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' IsLicenzaTempo and GetScadenzaLicenzaTempo take the same three values, but each is a
    ''' separate round trip. Two successive calls give no guarantee that they saw the same server
    ''' state.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsLicenzaTempo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IsLicenzaTempo(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer) As Boolean
        Dim results() As Object = Me.Invoke("IsLicenzaTempo", New Object() {pw, userID, swID})
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub IsLicenzaTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer)
        Me.IsLicenzaTempoAsync(pw, userID, swID, Nothing)
    End Sub
    
    Public Overloads Sub IsLicenzaTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer, ByVal userState As Object)
        If (Me.IsLicenzaTempoOperationCompleted Is Nothing) Then
            Me.IsLicenzaTempoOperationCompleted = AddressOf Me.OnIsLicenzaTempoOperationCompleted
        End If
        ' The argument order pw, userID, swID matches IsLicenzaTempo and must be kept in step with
        ' it if either signature changes.
        Me.InvokeAsync("IsLicenzaTempo", New Object() {pw, userID, swID}, Me.IsLicenzaTempoOperationCompleted, userState)
    End Sub
    
    Private Sub OnIsLicenzaTempoOperationCompleted(ByVal arg As Object)
        If (Not (Me.IsLicenzaTempoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Cancelled is True only when CancelAsync was called with this call's token. A
            ' timed-out request comes back with Error set instead.
            RaiseEvent IsLicenzaTempoCompleted(Me, New IsLicenzaTempoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The result is a Date value type, so this method never hands Nothing to its caller, unlike
    ''' the DataTable and String operations in this class.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetScadenzaLicenzaTempo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetScadenzaLicenzaTempo(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer) As Date
        Dim results() As Object = Me.Invoke("GetScadenzaLicenzaTempo", New Object() {pw, userID, swID})
        ' The same rule holds for Date: a Nothing result would become the default Date at
        ' midnight on the first day of year 1. A caller comparing this expiry with today would
        ' see it as long past.
        Return CType(results(0),Date)
    End Function
    
    Public Overloads Sub GetScadenzaLicenzaTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer)
        Me.GetScadenzaLicenzaTempoAsync(pw, userID, swID, Nothing)
    End Sub
    
    Public Overloads Sub GetScadenzaLicenzaTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer, ByVal userState As Object)
        If (Me.GetScadenzaLicenzaTempoOperationCompleted Is Nothing) Then
            Me.GetScadenzaLicenzaTempoOperationCompleted = AddressOf Me.OnGetScadenzaLicenzaTempoOperationCompleted
        End If
        ' The expiry Date reaches callers only through GetScadenzaLicenzaTempoCompleted. It
        ' arrives at whatever time the reply does, which may come after later calls to other
        ' operations have already completed.
        Me.InvokeAsync("GetScadenzaLicenzaTempo", New Object() {pw, userID, swID}, Me.GetScadenzaLicenzaTempoOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetScadenzaLicenzaTempoOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetScadenzaLicenzaTempoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' When Error is set, the Date inside Results carries no usable value, so handlers
            ' should check Error first.
            RaiseEvent GetScadenzaLicenzaTempoCompleted(Me, New GetScadenzaLicenzaTempoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' XmlSerializer builds the CambiamentoStatoOrdine result from the reply elements. It needs
    ''' that type to be public with a parameterless constructor, and it fills only members whose
    ''' element names match the response.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IncrementoStatoOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function IncrementoStatoOrdine(ByVal pw As String, ByVal liv As Integer, ByVal codiceOrdine As Integer) As CambiamentoStatoOrdine
        ' liv and codiceOrdine are both Integer. Swapping them at a call site compiles cleanly
        ' but sends each value under the other's name.
        Dim results() As Object = Me.Invoke("IncrementoStatoOrdine", New Object() {pw, liv, codiceOrdine})
        Return CType(results(0),CambiamentoStatoOrdine)
    End Function
    
    Public Overloads Sub IncrementoStatoOrdineAsync(ByVal pw As String, ByVal liv As Integer, ByVal codiceOrdine As Integer)
        Me.IncrementoStatoOrdineAsync(pw, liv, codiceOrdine, Nothing)
    End Sub
    
    Public Overloads Sub IncrementoStatoOrdineAsync(ByVal pw As String, ByVal liv As Integer, ByVal codiceOrdine As Integer, ByVal userState As Object)
        If (Me.IncrementoStatoOrdineOperationCompleted Is Nothing) Then
            Me.IncrementoStatoOrdineOperationCompleted = AddressOf Me.OnIncrementoStatoOrdineOperationCompleted
        End If
        ' This overload keeps the same order as IncrementoStatoOrdine: liv second and codiceOrdine
        ' third. The swap hazard noted there applies equally here, and a swapped call fails only
        ' when the server notices it.
        Me.InvokeAsync("IncrementoStatoOrdine", New Object() {pw, liv, codiceOrdine}, Me.IncrementoStatoOrdineOperationCompleted, userState)
    End Sub
    
    Private Sub OnIncrementoStatoOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.IncrementoStatoOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent IncrementoStatoOrdineCompleted(Me, New IncrementoStatoOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' GetDettaglioOrdine and CountArticoliOrdine both take an order number, but under different
    ''' names: codiceOrdine here and ordineID there. Each name must match its own operation on the
    ''' wire.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDettaglioOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetDettaglioOrdine(ByVal pw As String, ByVal codiceOrdine As Integer) As System.Data.DataTable
        Dim results() As Object = Me.Invoke("GetDettaglioOrdine", New Object() {pw, codiceOrdine})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetDettaglioOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer)
        Me.GetDettaglioOrdineAsync(pw, codiceOrdine, Nothing)
    End Sub
    
    Public Overloads Sub GetDettaglioOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal userState As Object)
        If (Me.GetDettaglioOrdineOperationCompleted Is Nothing) Then
            Me.GetDettaglioOrdineOperationCompleted = AddressOf Me.OnGetDettaglioOrdineOperationCompleted
        End If
        ' The DataTable of order details travels back inside Results. Handlers of
        ' GetDettaglioOrdineCompleted receive Nothing there when the server sends no table.
        Me.InvokeAsync("GetDettaglioOrdine", New Object() {pw, codiceOrdine}, Me.GetDettaglioOrdineOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetDettaglioOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetDettaglioOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetDettaglioOrdineCompleted(Me, New GetDettaglioOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The count comes from a separate request. It is not worked out from the rows of a table
    ''' returned by GetDettaglioOrdine, so the two can disagree if the order changes between calls.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CountArticoliOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CountArticoliOrdine(ByVal pw As String, ByVal ordineID As Integer) As Integer
        Dim results() As Object = Me.Invoke("CountArticoliOrdine", New Object() {pw, ordineID})
        ' A Nothing result would become 0 here, so a missing count cannot be told apart from
        ' an order with no items.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub CountArticoliOrdineAsync(ByVal pw As String, ByVal ordineID As Integer)
        Me.CountArticoliOrdineAsync(pw, ordineID, Nothing)
    End Sub
    
    Public Overloads Sub CountArticoliOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
        If (Me.CountArticoliOrdineOperationCompleted Is Nothing) Then
            Me.CountArticoliOrdineOperationCompleted = AddressOf Me.OnCountArticoliOrdineOperationCompleted
        End If
        ' ordineID is the only value besides pw, so the array has two elements, matching the two
        ' parameters of CountArticoliOrdine.
        Me.InvokeAsync("CountArticoliOrdine", New Object() {pw, ordineID}, Me.CountArticoliOrdineOperationCompleted, userState)
    End Sub
    
    Private Sub OnCountArticoliOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.CountArticoliOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CountArticoliOrdineCompleted(Me, New CountArticoliOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' ChiaviHWSingoleOrdinabili and ChiaviHWReteOrdinabili have identical signatures. They differ
    ''' only in the operation name in the attribute and in the Invoke call, so making one from a
    ''' copy of the other means changing both strings.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ChiaviHWSingoleOrdinabili", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ChiaviHWSingoleOrdinabili(ByVal pw As String, ByVal ordineID As Integer) As Integer
        Dim results() As Object = Me.Invoke("ChiaviHWSingoleOrdinabili", New Object() {pw, ordineID})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub ChiaviHWSingoleOrdinabiliAsync(ByVal pw As String, ByVal ordineID As Integer)
        Me.ChiaviHWSingoleOrdinabiliAsync(pw, ordineID, Nothing)
    End Sub
    
    Public Overloads Sub ChiaviHWSingoleOrdinabiliAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
        If (Me.ChiaviHWSingoleOrdinabiliOperationCompleted Is Nothing) Then
            Me.ChiaviHWSingoleOrdinabiliOperationCompleted = AddressOf Me.OnChiaviHWSingoleOrdinabiliOperationCompleted
        End If
        ' Both Integer operations that share this shape complete through separate delegate fields
        ' and events. Passing this operation's name with the other's delegate would raise the
        ' wrong event.
        Me.InvokeAsync("ChiaviHWSingoleOrdinabili", New Object() {pw, ordineID}, Me.ChiaviHWSingoleOrdinabiliOperationCompleted, userState)
    End Sub
    
    Private Sub OnChiaviHWSingoleOrdinabiliOperationCompleted(ByVal arg As Object)
        If (Not (Me.ChiaviHWSingoleOrdinabiliCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ChiaviHWSingoleOrdinabiliCompleted(Me, New ChiaviHWSingoleOrdinabiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ChiaviHWReteOrdinabili", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ChiaviHWReteOrdinabili(ByVal pw As String, ByVal ordineID As Integer) As Integer
        ' Like the other Integer results, this reply is returned unchanged; this method gives the
        ' number no meaning of its own.
        Dim results() As Object = Me.Invoke("ChiaviHWReteOrdinabili", New Object() {pw, ordineID})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub ChiaviHWReteOrdinabiliAsync(ByVal pw As String, ByVal ordineID As Integer)
        Me.ChiaviHWReteOrdinabiliAsync(pw, ordineID, Nothing)
    End Sub
    
    Public Overloads Sub ChiaviHWReteOrdinabiliAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
        If (Me.ChiaviHWReteOrdinabiliOperationCompleted Is Nothing) Then
            Me.ChiaviHWReteOrdinabiliOperationCompleted = AddressOf Me.OnChiaviHWReteOrdinabiliOperationCompleted
        End If
        ' This call is independent of ChiaviHWSingoleOrdinabiliAsync. Results of the two can
        ' complete in either order, whatever order the calls were made in.
        Me.InvokeAsync("ChiaviHWReteOrdinabili", New Object() {pw, ordineID}, Me.ChiaviHWReteOrdinabiliOperationCompleted, userState)
    End Sub
    
    Private Sub OnChiaviHWReteOrdinabiliOperationCompleted(ByVal arg As Object)
        If (Not (Me.ChiaviHWReteOrdinabiliCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ChiaviHWReteOrdinabiliCompleted(Me, New ChiaviHWReteOrdinabiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' With seven values, the most of any operation in this class, this signature is the easiest to
    ''' get out of order. The parameter quantità includes an accented letter, and under the wrapped
    ''' style that exact name is the element name sent, so changing its spelling changes the
    ''' request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddArticoloOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddArticoloOrdine(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal aggiornabile As Boolean) As Integer
        ' prezzo travels as an XML decimal and keeps its decimal digits exactly. sconto
        ' travels as a double, so a discount such as 0.1 arrives as the nearest binary value
        ' rather than exactly 0.1.
        Dim results() As Object = Me.Invoke("AddArticoloOrdine", New Object() {pw, idOrdine, idArticolo, quantità, prezzo, sconto, aggiornabile})
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' The short overload forwards all seven values followed by Nothing. A mistake in that order
    ''' would still compile, because idOrdine, idArticolo and quantità are all Integer.
    ''' </summary>
    Public Overloads Sub AddArticoloOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal aggiornabile As Boolean)
        Me.AddArticoloOrdineAsync(pw, idOrdine, idArticolo, quantità, prezzo, sconto, aggiornabile, Nothing)
    End Sub
    
    Public Overloads Sub AddArticoloOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal aggiornabile As Boolean, ByVal userState As Object)
        If (Me.AddArticoloOrdineOperationCompleted Is Nothing) Then
            Me.AddArticoloOrdineOperationCompleted = AddressOf Me.OnAddArticoloOrdineOperationCompleted
        End If
        ' Boxing into Object keeps each value's type, so the serializer writes prezzo as an XML
        ' decimal, sconto as a double and aggiornabile as a boolean, just as the synchronous call
        ' does.
        Me.InvokeAsync("AddArticoloOrdine", New Object() {pw, idOrdine, idArticolo, quantità, prezzo, sconto, aggiornabile}, Me.AddArticoloOrdineOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Each new operation needs its own delegate field, callback and event, following this pattern.
    ''' Reusing another operation's delegate would raise that operation's event with this
    ''' operation's results.
    ''' </summary>
    Private Sub OnAddArticoloOrdineOperationCompleted(ByVal arg As Object)
        If (Not (Me.AddArticoloOrdineCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent AddArticoloOrdineCompleted(Me, New AddArticoloOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
