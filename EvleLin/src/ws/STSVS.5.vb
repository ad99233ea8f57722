Namespace ws

    Partial Public Class STSVS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    End Class

End Namespace
