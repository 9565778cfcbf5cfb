Option Strict On
Option Explicit On



Partial Public Class DormeToService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
End Class
