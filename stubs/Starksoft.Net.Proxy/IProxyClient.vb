' Stand-in for the outside Starksoft.Net.Proxy library: a client that opens connections through a proxy.
Public Interface IProxyClient
    ''' <summary>Opens a TCP connection to host:port through the proxy, ready to carry the target's protocol.</summary>
    Function CreateConnection(host As String, port As Integer) As TcpClient
End Interface
