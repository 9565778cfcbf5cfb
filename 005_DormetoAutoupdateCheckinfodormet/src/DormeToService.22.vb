' Client proxy for a SOAP web service. Each remote operation has a blocking method that packs its
' arguments into an object array, passes it to the inherited Invoke and casts the first returned
' element. Each also has a pair of ...Async overloads that hand the same array to InvokeAsync.
' Asynchronous completion goes through a private handler, stored lazily in a per-operation
' delegate field. That handler turns the library's InvokeCompletedEventArgs into the operation's
' own completed-event arguments and raises the matching event only when a listener is attached.
' Connection settings such as Url, Credentials and Timeout come from the inherited base class, so
' every call on one instance shares them.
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
    ''' Completion callback for the asynchronous GetTabellaModuliAcquistati call. The base class
    ''' posts it through the async operation captured when the call started, so with a UI
    ''' synchronization context it runs on the thread that started the call.
    ''' </summary>
    Private Sub OnGetTabellaModuliAcquistatiOperationCompleted(ByVal arg As Object)
        ' GetTabellaModuliAcquistatiCompletedEvent is the backing field Visual Basic generates for
        ' the event. Checking it means the argument object is only built when a handler is
        ' subscribed. With no subscriber, the outcome, including any Error, is dropped silently.
        If (Not (Me.GetTabellaModuliAcquistatiCompletedEvent) Is Nothing) Then
            ' InvokeAsync always hands this callback an InvokeCompletedEventArgs, so the cast
            ' holds. Its Results is the same kind of object array the blocking path reads, with
            ' the return value at index 0.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState are copied through unchanged, so a handler must check
            ' Error and Cancelled before it trusts any result.
            RaiseEvent GetTabellaModuliAcquistatiCompleted(Me, New GetTabellaModuliAcquistatiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Document/literal, wrapped style. The request body is one element named after the operation
    ''' in the request namespace, with one child element per parameter in declaration order. The
    ''' first argument is sent as the SOAPAction header.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ElencoModuliAcquistabili", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ElencoModuliAcquistabili(ByVal pw As String, ByVal clienteID As Integer) As System.Data.DataTable
        ' Invoke looks up this operation's metadata by the string name, so the string must match
        ' this method's name. The array order must match the parameter list, because values are
        ' serialized by position against it. A SOAP fault or HTTP failure is thrown from here as
        ' an exception.
        Dim results() As Object = Me.Invoke("ElencoModuliAcquistabili", New Object() {pw, clienteID})
        ' Index 0 holds the deserialized return value. If the response has no result element,
        ' CType passes Nothing through for a reference type such as DataTable, so callers should
        ' test for Nothing before reading rows.
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState. Completion events from several such
    ''' calls then carry no token that tells them apart.
    ''' </summary>
    Public Overloads Sub ElencoModuliAcquistabiliAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.ElencoModuliAcquistabiliAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub ElencoModuliAcquistabiliAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        ' The handler delegate is created on the first asynchronous call and reused afterwards.
        ' Every later call of this operation shares it, so no new delegate is allocated per call.
        If (Me.ElencoModuliAcquistabiliOperationCompleted Is Nothing) Then
            Me.ElencoModuliAcquistabiliOperationCompleted = AddressOf Me.OnElencoModuliAcquistabiliOperationCompleted
        End If
        ' Returns as soon as the request is queued. Transport and server errors reach the caller
        ' through the Error property of ElencoModuliAcquistabiliCompleted rather than being thrown
        ' here.
        Me.InvokeAsync("ElencoModuliAcquistabili", New Object() {pw, clienteID}, Me.ElencoModuliAcquistabiliOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Bridges the generic completion data to ElencoModuliAcquistabiliCompletedEventArgs, which
    ''' receives the raw Results array together with the status fields.
    ''' </summary>
    Private Sub OnElencoModuliAcquistabiliOperationCompleted(ByVal arg As Object)
        If (Not (Me.ElencoModuliAcquistabiliCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ElencoModuliAcquistabiliCompleted(Me, New ElencoModuliAcquistabiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same wire shape as ElencoModuliAcquistabili: a password string and client id in, a DataTable
    ''' out. Only the action and wrapper element name differ.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ElencoSoftwareEspandibili", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ElencoSoftwareEspandibili(ByVal pw As String, ByVal clienteID As Integer) As System.Data.DataTable
        ' The method name string selects both the wrapper element and the action, so renaming the
        ' method without updating this string breaks the lookup.
        Dim results() As Object = Me.Invoke("ElencoSoftwareEspandibili", New Object() {pw, clienteID})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState to the full overload below, which does all the work.
    ''' </summary>
    Public Overloads Sub ElencoSoftwareEspandibiliAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.ElencoSoftwareEspandibiliAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub ElencoSoftwareEspandibiliAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        ' Lazy one-time wiring of the completion delegate, following the same rule as every other
        ' operation in the class.
        If (Me.ElencoSoftwareEspandibiliOperationCompleted Is Nothing) Then
            Me.ElencoSoftwareEspandibiliOperationCompleted = AddressOf Me.OnElencoSoftwareEspandibiliOperationCompleted
        End If
        Me.InvokeAsync("ElencoSoftwareEspandibili", New Object() {pw, clienteID}, Me.ElencoSoftwareEspandibiliOperationCompleted, userState)
    End Sub
    
    Private Sub OnElencoSoftwareEspandibiliOperationCompleted(ByVal arg As Object)
        ' Skips building event arguments entirely when no handler is attached to
        ' ElencoSoftwareEspandibiliCompleted.
        If (Not (Me.ElencoSoftwareEspandibiliCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ElencoSoftwareEspandibiliCompleted(Me, New ElencoSoftwareEspandibiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The response is an array element whose items are SwDataLicense elements. IsNullable false
    ''' marks the items as non-nillable, so a null entry is never represented with xsi:nil.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ElencoModuliAcquistatiSoftware", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ElencoModuliAcquistatiSoftware(ByVal pw As String, ByVal clienteID As Integer, ByVal swID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> SwDataLicense()
        ' Three values go out in order: pw, clienteID, swID. Swapping the two integers would
        ' compile but send each under the other's element name.
        Dim results() As Object = Me.Invoke("ElencoModuliAcquistatiSoftware", New Object() {pw, clienteID, swID})
        ' If the result element is absent, CType yields Nothing rather than an empty array, so
        ' callers should check for Nothing before looping over the result.
        Return CType(results(0),SwDataLicense())
    End Function
    
    Public Overloads Sub ElencoModuliAcquistatiSoftwareAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal swID As Integer)
        Me.ElencoModuliAcquistatiSoftwareAsync(pw, clienteID, swID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Holds the same three arguments as the blocking call, plus the caller's userState token,
    ''' which comes back unchanged in the completion event.
    ''' </summary>
    Public Overloads Sub ElencoModuliAcquistatiSoftwareAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal swID As Integer, ByVal userState As Object)
        If (Me.ElencoModuliAcquistatiSoftwareOperationCompleted Is Nothing) Then
            Me.ElencoModuliAcquistatiSoftwareOperationCompleted = AddressOf Me.OnElencoModuliAcquistatiSoftwareOperationCompleted
        End If
        Me.InvokeAsync("ElencoModuliAcquistatiSoftware", New Object() {pw, clienteID, swID}, Me.ElencoModuliAcquistatiSoftwareOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the Results array in ElencoModuliAcquistatiSoftwareCompletedEventArgs, so the typed
    ''' array is read from there rather than from the raw callback data.
    ''' </summary>
    Private Sub OnElencoModuliAcquistatiSoftwareOperationCompleted(ByVal arg As Object)
        If (Not (Me.ElencoModuliAcquistatiSoftwareCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ElencoModuliAcquistatiSoftwareCompleted(Me, New ElencoModuliAcquistatiSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a single integer from the service for the given client and software id.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ContaLicenzeRilasciate", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ContaLicenzeRilasciate(ByVal pw As String, ByVal clienteID As Integer, ByVal swId As Integer) As Integer
        Dim results() As Object = Me.Invoke("ContaLicenzeRilasciate", New Object() {pw, clienteID, swId})
        ' With Option Strict Off, CType of a Nothing result gives 0. A missing value and a real
        ' count of zero therefore look the same to the caller, for example Nothing becomes 0.
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub ContaLicenzeRilasciateAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal swId As Integer)
        Me.ContaLicenzeRilasciateAsync(pw, clienteID, swId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Parameter order here (pw, clienteID, swId) must stay identical to the blocking overload,
    ''' because both build the same positional array.
    ''' </summary>
    Public Overloads Sub ContaLicenzeRilasciateAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal swId As Integer, ByVal userState As Object)
        If (Me.ContaLicenzeRilasciateOperationCompleted Is Nothing) Then
            Me.ContaLicenzeRilasciateOperationCompleted = AddressOf Me.OnContaLicenzeRilasciateOperationCompleted
        End If
        Me.InvokeAsync("ContaLicenzeRilasciate", New Object() {pw, clienteID, swId}, Me.ContaLicenzeRilasciateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContaLicenzeRilasciateOperationCompleted(ByVal arg As Object)
        If (Not (Me.ContaLicenzeRilasciateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ContaLicenzeRilasciateCompleted(Me, New ContaLicenzeRilasciateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends a password, a software id and four hardware strings. As a Sub, it has no result for
    ''' the caller to read.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/BloccaPC", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub BloccaPC(ByVal pw As String, ByVal swID As Integer, ByVal hw1 As String, ByVal hw2 As String, ByVal hw3 As String, ByVal hw4 As String)
        ' The array Invoke returns is discarded, because a void operation has nothing at index 0.
        ' Success is signalled only by the absence of an exception.
        Me.Invoke("BloccaPC", New Object() {pw, swID, hw1, hw2, hw3, hw4})
    End Sub
    
    Public Overloads Sub BloccaPCAsync(ByVal pw As String, ByVal swID As Integer, ByVal hw1 As String, ByVal hw2 As String, ByVal hw3 As String, ByVal hw4 As String)
        Me.BloccaPCAsync(pw, swID, hw1, hw2, hw3, hw4, Nothing)
    End Sub
    
    ''' <summary>
    ''' The four hardware strings are passed in fixed slots hw1 to hw4. Their order in the array
    ''' decides which element each value is sent as.
    ''' </summary>
    Public Overloads Sub BloccaPCAsync(ByVal pw As String, ByVal swID As Integer, ByVal hw1 As String, ByVal hw2 As String, ByVal hw3 As String, ByVal hw4 As String, ByVal userState As Object)
        If (Me.BloccaPCOperationCompleted Is Nothing) Then
            Me.BloccaPCOperationCompleted = AddressOf Me.OnBloccaPCOperationCompleted
        End If
        Me.InvokeAsync("BloccaPC", New Object() {pw, swID, hw1, hw2, hw3, hw4}, Me.BloccaPCOperationCompleted, userState)
    End Sub
    
    Private Sub OnBloccaPCOperationCompleted(ByVal arg As Object)
        If (Not (Me.BloccaPCCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Void operations raise plain AsyncCompletedEventArgs, since there is no Results array
            ' to expose, only Error, Cancelled and UserState.
            RaiseEvent BloccaPCCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Parameter names become XML element names in the wrapped request, and XML is case-sensitive.
    ''' So swId here and swID in BloccaPC are different element names, and renaming a parameter
    ''' changes what the service receives.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SbloccaPC", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub SbloccaPC(ByVal pw As String, ByVal swId As Integer, ByVal hw1 As String, ByVal hw2 As String, ByVal hw3 As String, ByVal hw4 As String)
        ' Same argument layout as BloccaPC, with the software id in position 1 followed by the
        ' four hardware strings.
        Me.Invoke("SbloccaPC", New Object() {pw, swId, hw1, hw2, hw3, hw4})
    End Sub
    
    Public Overloads Sub SbloccaPCAsync(ByVal pw As String, ByVal swId As Integer, ByVal hw1 As String, ByVal hw2 As String, ByVal hw3 As String, ByVal hw4 As String)
        Me.SbloccaPCAsync(pw, swId, hw1, hw2, hw3, hw4, Nothing)
    End Sub
    
    ''' <summary>
    ''' Builds the same six-element array as the blocking SbloccaPC, adding only the completion
    ''' delegate and userState.
    ''' </summary>
    Public Overloads Sub SbloccaPCAsync(ByVal pw As String, ByVal swId As Integer, ByVal hw1 As String, ByVal hw2 As String, ByVal hw3 As String, ByVal hw4 As String, ByVal userState As Object)
        If (Me.SbloccaPCOperationCompleted Is Nothing) Then
            Me.SbloccaPCOperationCompleted = AddressOf Me.OnSbloccaPCOperationCompleted
        End If
        Me.InvokeAsync("SbloccaPC", New Object() {pw, swId, hw1, hw2, hw3, hw4}, Me.SbloccaPCOperationCompleted, userState)
    End Sub
    
    Private Sub OnSbloccaPCOperationCompleted(ByVal arg As Object)
        If (Not (Me.SbloccaPCCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Like BloccaPCCompleted, this event carries no result, only the status fields.
            RaiseEvent SbloccaPCCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The byte array is the entire request payload, sent as a base64Binary text element. The reply
    ''' is decoded back from base64 into a new byte array. This class passes the bytes through
    ''' without inspecting them.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/RichiestaAttivazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function RichiestaAttivazione(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal b() As Byte) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        ' The single-element array still has to be an object array, so b sits at index 0 exactly
        ' like multi-parameter calls.
        Dim results() As Object = Me.Invoke("RichiestaAttivazione", New Object() {b})
        ' An absent result gives Nothing rather than a zero-length array.
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub RichiestaAttivazioneAsync(ByVal b() As Byte)
        Me.RichiestaAttivazioneAsync(b, Nothing)
    End Sub
    
    ''' <summary>
    ''' The request bytes are captured in the argument array, so changing the caller's array after
    ''' this call returns may affect what is serialized if the send has not happened yet.
    ''' </summary>
    Public Overloads Sub RichiestaAttivazioneAsync(ByVal b() As Byte, ByVal userState As Object)
        If (Me.RichiestaAttivazioneOperationCompleted Is Nothing) Then
            Me.RichiestaAttivazioneOperationCompleted = AddressOf Me.OnRichiestaAttivazioneOperationCompleted
        End If
        Me.InvokeAsync("RichiestaAttivazione", New Object() {b}, Me.RichiestaAttivazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnRichiestaAttivazioneOperationCompleted(ByVal arg As Object)
        If (Not (Me.RichiestaAttivazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent RichiestaAttivazioneCompleted(Me, New RichiestaAttivazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Uses the same base64 byte request as RichiestaAttivazione, but the response is mapped onto
    ''' StatoAttivazione instead of raw bytes.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetStatoAttivazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetStatoAttivazione(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal b() As Byte) As StatoAttivazione
        Dim results() As Object = Me.Invoke("GetStatoAttivazione", New Object() {b})
        Return CType(results(0),StatoAttivazione)
    End Function
    
    Public Overloads Sub GetStatoAttivazioneAsync(ByVal b() As Byte)
        Me.GetStatoAttivazioneAsync(b, Nothing)
    End Sub
    
    ''' <summary>
    ''' Follows the standard pattern: delegate created once, then InvokeAsync with the single
    ''' byte-array argument.
    ''' </summary>
    Public Overloads Sub GetStatoAttivazioneAsync(ByVal b() As Byte, ByVal userState As Object)
        If (Me.GetStatoAttivazioneOperationCompleted Is Nothing) Then
            Me.GetStatoAttivazioneOperationCompleted = AddressOf Me.OnGetStatoAttivazioneOperationCompleted
        End If
        Me.InvokeAsync("GetStatoAttivazione", New Object() {b}, Me.GetStatoAttivazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetStatoAttivazioneOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetStatoAttivazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Result data reaches the handler only through GetStatoAttivazioneCompletedEventArgs,
            ' built from the Results array.
            RaiseEvent GetStatoAttivazioneCompleted(Me, New GetStatoAttivazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' A DataTable result travels as its XML schema plus data, and the serializer rebuilds a
    ''' detached table on the client. Edits to that table are never sent back by this proxy.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetHardKeys", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetHardKeys(ByVal pw As String, ByVal clienteID As Integer) As System.Data.DataTable
        ' Same pw and clienteID pair as the other client-scoped queries, sent in that order.
        Dim results() As Object = Me.Invoke("GetHardKeys", New Object() {pw, clienteID})
        Return CType(results(0),System.Data.DataTable)
    End Function
    
    Public Overloads Sub GetHardKeysAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.GetHardKeysAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub GetHardKeysAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.GetHardKeysOperationCompleted Is Nothing) Then
            Me.GetHardKeysOperationCompleted = AddressOf Me.OnGetHardKeysOperationCompleted
        End If
        Me.InvokeAsync("GetHardKeys", New Object() {pw, clienteID}, Me.GetHardKeysOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetHardKeysOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetHardKeysCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetHardKeysCompleted(Me, New GetHardKeysCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns IntestSructure, deserialized from the response element by the XML serializer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetIntestazioneLicenza", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetIntestazioneLicenza(ByVal pw As String, ByVal clienteID As Integer) As IntestSructure
        Dim results() As Object = Me.Invoke("GetIntestazioneLicenza", New Object() {pw, clienteID})
        ' CType here only unboxes or casts the already-deserialized object and does no further
        ' conversion of its fields.
        Return CType(results(0),IntestSructure)
    End Function
    
    Public Overloads Sub GetIntestazioneLicenzaAsync(ByVal pw As String, ByVal clienteID As Integer)
        Me.GetIntestazioneLicenzaAsync(pw, clienteID, Nothing)
    End Sub
    
    Public Overloads Sub GetIntestazioneLicenzaAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
        If (Me.GetIntestazioneLicenzaOperationCompleted Is Nothing) Then
            Me.GetIntestazioneLicenzaOperationCompleted = AddressOf Me.OnGetIntestazioneLicenzaOperationCompleted
        End If
        Me.InvokeAsync("GetIntestazioneLicenza", New Object() {pw, clienteID}, Me.GetIntestazioneLicenzaOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetIntestazioneLicenzaOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetIntestazioneLicenzaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetIntestazioneLicenzaCompleted(Me, New GetIntestazioneLicenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' keyCode is UInteger, so it is serialized as unsignedInt and covers 0 to 4294967295. swList
    ''' and modList are Long, covering 64-bit values. For example, 4294967296 fits in swList but not
    ''' in keyCode.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetHardKey", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub SetHardKey(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal rete As Boolean, ByVal numLicenze As Integer)
        ' Six values in fixed order: pw, keyCode, clienteID, swList, rete, numLicenze. Nothing is
        ' returned, so failure is known only from an exception.
        Me.Invoke("SetHardKey", New Object() {pw, keyCode, clienteID, swList, rete, numLicenze})
    End Sub
    
    Public Overloads Sub SetHardKeyAsync(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal rete As Boolean, ByVal numLicenze As Integer)
        Me.SetHardKeyAsync(pw, keyCode, clienteID, swList, rete, numLicenze, Nothing)
    End Sub
    
    ''' <summary>
    ''' The async variant sends the identical six-element array, so any change to the parameter
    ''' order must be made in both places.
    ''' </summary>
    Public Overloads Sub SetHardKeyAsync(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal rete As Boolean, ByVal numLicenze As Integer, ByVal userState As Object)
        If (Me.SetHardKeyOperationCompleted Is Nothing) Then
            Me.SetHardKeyOperationCompleted = AddressOf Me.OnSetHardKeyOperationCompleted
        End If
        Me.InvokeAsync("SetHardKey", New Object() {pw, keyCode, clienteID, swList, rete, numLicenze}, Me.SetHardKeyOperationCompleted, userState)
    End Sub
    
    Private Sub OnSetHardKeyOperationCompleted(ByVal arg As Object)
        If (Not (Me.SetHardKeyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent SetHardKeyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same as SetHardKey plus a trailing modList. On the wire it has its own action and element
    ''' name, so it is a separate operation, not an overload.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetHardKey2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub SetHardKey2(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal rete As Boolean, ByVal numLicenze As Integer, ByVal modList As Long)
        ' modList is appended as the seventh element, after numLicenze, matching its position in
        ' the signature.
        Me.Invoke("SetHardKey2", New Object() {pw, keyCode, clienteID, swList, rete, numLicenze, modList})
    End Sub
    
    Public Overloads Sub SetHardKey2Async(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal rete As Boolean, ByVal numLicenze As Integer, ByVal modList As Long)
        Me.SetHardKey2Async(pw, keyCode, clienteID, swList, rete, numLicenze, modList, Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses its own delegate field, separate from SetHardKey's, so the two operations raise
    ''' different events.
    ''' </summary>
    Public Overloads Sub SetHardKey2Async(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal rete As Boolean, ByVal numLicenze As Integer, ByVal modList As Long, ByVal userState As Object)
        If (Me.SetHardKey2OperationCompleted Is Nothing) Then
            Me.SetHardKey2OperationCompleted = AddressOf Me.OnSetHardKey2OperationCompleted
        End If
        Me.InvokeAsync("SetHardKey2", New Object() {pw, keyCode, clienteID, swList, rete, numLicenze, modList}, Me.SetHardKey2OperationCompleted, userState)
    End Sub
    
    Private Sub OnSetHardKey2OperationCompleted(ByVal arg As Object)
        If (Not (Me.SetHardKey2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent SetHardKey2Completed(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a Boolean verdict for the given key code, client and swList.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CheckHardKey", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckHardKey(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long) As Boolean
        Dim results() As Object = Me.Invoke("CheckHardKey", New Object() {pw, keyCode, clienteID, swList})
        ' CType of a Nothing result gives False, so a missing value reads the same as a negative
        ' answer.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub CheckHardKeyAsync(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long)
        Me.CheckHardKeyAsync(pw, keyCode, clienteID, swList, Nothing)
    End Sub
    
    ''' <summary>
    ''' Callers that need to match answers to requests should pass a distinct userState, because
    ''' every CheckHardKey completion goes through the same event.
    ''' </summary>
    Public Overloads Sub CheckHardKeyAsync(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal userState As Object)
        If (Me.CheckHardKeyOperationCompleted Is Nothing) Then
            Me.CheckHardKeyOperationCompleted = AddressOf Me.OnCheckHardKeyOperationCompleted
        End If
        Me.InvokeAsync("CheckHardKey", New Object() {pw, keyCode, clienteID, swList}, Me.CheckHardKeyOperationCompleted, userState)
    End Sub
    
    Private Sub OnCheckHardKeyOperationCompleted(ByVal arg As Object)
        If (Not (Me.CheckHardKeyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CheckHardKeyCompleted(Me, New CheckHardKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Adds listaModuli after swList. As with SetHardKey2, it is a separate operation with its own
    ''' action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CheckHardKey2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckHardKey2(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal listaModuli As Long) As Boolean
        Dim results() As Object = Me.Invoke("CheckHardKey2", New Object() {pw, keyCode, clienteID, swList, listaModuli})
        ' The same Boolean conversion applies, so Nothing becomes False.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub CheckHardKey2Async(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal listaModuli As Long)
        Me.CheckHardKey2Async(pw, keyCode, clienteID, swList, listaModuli, Nothing)
    End Sub
    
    ''' <summary>
    ''' Builds the five-element array in the same order as the blocking CheckHardKey2.
    ''' </summary>
    Public Overloads Sub CheckHardKey2Async(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal listaModuli As Long, ByVal userState As Object)
        If (Me.CheckHardKey2OperationCompleted Is Nothing) Then
            Me.CheckHardKey2OperationCompleted = AddressOf Me.OnCheckHardKey2OperationCompleted
        End If
        Me.InvokeAsync("CheckHardKey2", New Object() {pw, keyCode, clienteID, swList, listaModuli}, Me.CheckHardKey2OperationCompleted, userState)
    End Sub
    
    Private Sub OnCheckHardKey2OperationCompleted(ByVal arg As Object)
        If (Not (Me.CheckHardKey2CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CheckHardKey2Completed(Me, New CheckHardKey2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes the key code, client id and rete flag but no swList, so the reset request carries only
    ''' these four values besides nothing else.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ResetHardKey", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub ResetHardKey(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal rete As Boolean)
        Me.Invoke("ResetHardKey", New Object() {pw, keyCode, clienteID, rete})
    End Sub
    
    Public Overloads Sub ResetHardKeyAsync(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal rete As Boolean)
        Me.ResetHardKeyAsync(pw, keyCode, clienteID, rete, Nothing)
    End Sub
    
    ''' <summary>
    ''' Completion is reported through ResetHardKeyCompleted with plain AsyncCompletedEventArgs.
    ''' </summary>
    Public Overloads Sub ResetHardKeyAsync(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal rete As Boolean, ByVal userState As Object)
        If (Me.ResetHardKeyOperationCompleted Is Nothing) Then
            Me.ResetHardKeyOperationCompleted = AddressOf Me.OnResetHardKeyOperationCompleted
        End If
        Me.InvokeAsync("ResetHardKey", New Object() {pw, keyCode, clienteID, rete}, Me.ResetHardKeyOperationCompleted, userState)
    End Sub
    
    Private Sub OnResetHardKeyOperationCompleted(ByVal arg As Object)
        If (Not (Me.ResetHardKeyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ResetHardKeyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The whole file is held in memory and sent as base64, which grows it by about four thirds. A
    ''' 3 MB file becomes roughly 4 MB of request text, so large files can hit the inherited
    ''' Timeout. sendEmail is an Integer and is sent as given.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UploadRUFile", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UploadRUFile(ByVal pw As String, ByVal idCliente As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal fileData() As Byte, ByVal fileName As String, ByVal sendEmail As Integer) As Integer
        ' Five values in order: pw, idCliente, fileData, fileName, sendEmail. Here the client id
        ' parameter is named idCliente, which is the element name the service receives.
        Dim results() As Object = Me.Invoke("UploadRUFile", New Object() {pw, idCliente, fileData, fileName, sendEmail})
        ' As with the other integer results, a missing value converts to 0.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Forwards to the full overload with a Nothing userState, leaving the completion unmatched to
    ''' any caller token.
    ''' </summary>
    Public Overloads Sub UploadRUFileAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal fileData() As Byte, ByVal fileName As String, ByVal sendEmail As Integer)
        Me.UploadRUFileAsync(pw, idCliente, fileData, fileName, sendEmail, Nothing)
    End Sub
    
End Class
