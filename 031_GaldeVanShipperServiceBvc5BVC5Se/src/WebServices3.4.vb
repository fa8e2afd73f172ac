Option Strict Off
Option Explicit On


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
End Class
