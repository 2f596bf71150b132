' Stand-in for the outside Starksoft.Net.Proxy library: the proxy kinds SMTP can go through.
Public Enum ProxyType
    Http
    Socks5
End Enum
