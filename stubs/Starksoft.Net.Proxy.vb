' Stand-in for the Starksoft proxy library's ProxyType (namespace Starksoft.Net.Proxy), which no
' registry serves; the program needs only the type of SMTP.ProxyProtocol.
Namespace Starksoft.Net.Proxy
    Public Enum ProxyType
        Http
        Socks5
    End Enum
End Namespace
