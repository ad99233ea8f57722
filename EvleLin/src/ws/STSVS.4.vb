Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ws
    
    Partial Public Class STSVS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
    End Class
    
End Namespace
