' Stand-in for the outside Starksoft.Net.Proxy library: makes the client for a kind of proxy.
Public Class ProxyClientFactory
    ''' <summary>A client for an HTTP (CONNECT) or SOCKS5 proxy. A user, when given, logs on to the proxy.</summary>
    Public Function CreateProxyClient(type As ProxyType, proxyHost As String, proxyPort As Integer, Optional proxyUsername As String = "", Optional proxyPassword As String = "") As IProxyClient
        Return New ProxyClient(type, proxyHost, proxyPort, proxyUsername, proxyPassword)
    End Function
End Class
