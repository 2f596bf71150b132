' Stand-in for the outside Starksoft.Net.Proxy library: HTTP CONNECT and SOCKS5 (RFC 1928, with
' RFC 1929 user/password) tunnels.
Friend Class ProxyClient
    Implements IProxyClient

    Private ReadOnly _type As ProxyType
    Private ReadOnly _host As String
    Private ReadOnly _port As Integer
    Private ReadOnly _user As String
    Private ReadOnly _password As String

    Public Sub New(type As ProxyType, host As String, port As Integer, user As String, password As String)
        _type = type : _host = host : _port = port : _user = If(user, "") : _password = If(password, "")
    End Sub

    Public Function CreateConnection(host As String, port As Integer) As TcpClient Implements IProxyClient.CreateConnection
        Dim tcp As New TcpClient(_host, _port)
        ' A proxy that stops answering fails the handshake instead of hanging it.
        tcp.ReceiveTimeout = 16000
        Try
            If _type = ProxyType.Http Then HttpConnect(tcp.GetStream(), host, port) Else Socks5Connect(tcp.GetStream(), host, port)
        Catch
            tcp.Close()
            Throw
        End Try
        Return tcp
    End Function

    Private Sub HttpConnect(s As NetworkStream, host As String, port As Integer)
        Dim req As String = "CONNECT " & host & ":" & port & " HTTP/1.1" & vbCrLf & "Host: " & host & ":" & port & vbCrLf
        If _user.Length > 0 Then req &= "Proxy-Authorization: Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(_user & ":" & _password)) & vbCrLf
        Write(s, Encoding.UTF8.GetBytes(req & vbCrLf))
        ' The reply head is read a byte at a time up to its empty line, so that nothing the target
        ' sends first (an SMTP greeting) is taken from the tunnel.
        Dim head As New StringBuilder()
        Do Until head.ToString().EndsWith(vbCrLf & vbCrLf, StringComparison.Ordinal)
            head.Append(ChrW(Read(s, 1)(0)))
        Loop
        ' "HTTP/1.x 200 ...": any 2xx status opens the tunnel.
        If Mid(head.ToString(), 10, 1) <> "2" Then Throw New IOException("HTTP proxy refused CONNECT: " & head.ToString().Split(ChrW(13))(0))
    End Sub

    Private Sub Socks5Connect(s As NetworkStream, host As String, port As Integer)
        ' Greeting: version 5 and the one method offered, 2 (user/password) with a user, else 0.
        Dim method As Byte = If(_user.Length > 0, 2, 0)
        Write(s, {5, 1, method})
        If Read(s, 2)(1) <> method Then Throw New IOException("SOCKS5 proxy accepted none of the offered logon methods.")
        If method = 2 Then
            Dim u As Byte() = Encoding.UTF8.GetBytes(_user), p As Byte() = Encoding.UTF8.GetBytes(_password)
            Write(s, {CByte(1), CByte(u.Length)}.Concat(u).Concat({CByte(p.Length)}).Concat(p).ToArray())
            If Read(s, 2)(1) <> 0 Then Throw New IOException("SOCKS5 proxy rejected the user name or password.")
        End If
        ' CONNECT request with the target as a domain name (address type 3), port in network order.
        Dim h As Byte() = Encoding.ASCII.GetBytes(host)
        Write(s, {CByte(5), CByte(1), CByte(0), CByte(3), CByte(h.Length)}.Concat(h).Concat({CByte(port \ 256), CByte(port Mod 256)}).ToArray())
        Dim reply As Byte() = Read(s, 4)
        If reply(1) <> 0 Then Throw New IOException("SOCKS5 proxy failed to connect, reply code " & reply(1) & ".")
        ' The bound address that follows is skipped: 4 bytes (IPv4), 16 (IPv6) or a counted name, then the port.
        Select Case reply(3)
            Case 1 : Read(s, 4 + 2)
            Case 4 : Read(s, 16 + 2)
            Case Else : Read(s, Read(s, 1)(0) + 2)
        End Select
    End Sub

    Private Shared Sub Write(s As NetworkStream, data As Byte())
        s.Write(data, 0, data.Length)
    End Sub

    ''' <summary>Reads exactly n bytes, failing if the proxy closes the connection first.</summary>
    Private Shared Function Read(s As NetworkStream, n As Integer) As Byte()
        Dim buf(n - 1) As Byte, got As Integer = 0
        Do While got < n
            Dim r As Integer = s.Read(buf, got, n - got)
            If r = 0 Then Throw New IOException("The proxy closed the connection.")
            got += r
        Loop
        Return buf
    End Function
End Class
