''' <summary>
''' A tiny SMTP server on 127.0.0.1 for the tests. Each connection is served on its own thread (the
''' program's account tests leave theirs open). It records every command line, per connection and in
''' all, and every message (the lines between DATA and "."), and answers 220, 250 (to EHLO in two lines
''' and two writes, as real servers often send it), 334/235 (AUTH LOGIN), 354 and 221. RCPT TO naming
''' RejectAddress gets 550; with Password set, another password gets 535; with RejectData, the end of
''' DATA gets 554. It has no TLS: STARTTLS gets 454.
''' </summary>
Public Class SmtpListener
    Implements IDisposable

    Private ReadOnly _listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
    Public ReadOnly Commands As New List(Of String)
    Public ReadOnly Sessions As New List(Of List(Of String))
    Public ReadOnly Messages As New List(Of String)
    Public Property RejectAddress As String = "-"
    Public Property Password As String
    Public Property RejectData As Boolean

    Public Sub New()
        _listener.Start()
        Dim t As New Threading.Thread(AddressOf Accept) With {.IsBackground = True}
        t.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(_listener.LocalEndpoint, Net.IPEndPoint).Port
        End Get
    End Property

    Public ReadOnly Property Connections As Integer
        Get
            Return Sessions.Count
        End Get
    End Property

    ''' <summary>The addresses of every RCPT TO.</summary>
    Public ReadOnly Property Rcpts As List(Of String)
        Get
            SyncLock Commands
                Return Commands.Where(Function(c) c.StartsWith("RCPT TO")).Select(Function(c) c.Split("<"c, ">"c)(1)).ToList
            End SyncLock
        End Get
    End Property

    Private Sub Accept()
        Try
            Do
                Dim c As Net.Sockets.TcpClient = _listener.AcceptTcpClient()
                Dim lines As New List(Of String)
                SyncLock Commands
                    Sessions.Add(lines)
                End SyncLock
                Dim t As New Threading.Thread(Sub() Session(c, lines)) With {.IsBackground = True}
                t.Start()
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Private Sub Session(c As Net.Sockets.TcpClient, lines As List(Of String))
        Try
            Using s As Net.Sockets.NetworkStream = c.GetStream(), r As New IO.StreamReader(s, Text.Encoding.UTF8)
                Dim reply = Sub(answer As String)
                                Dim b = Text.Encoding.ASCII.GetBytes(answer & vbCrLf)
                                s.Write(b, 0, b.Length)
                            End Sub
                Dim authLines As Integer = 0
                reply("220 test ESMTP")
                Do
                    Dim line As String = r.ReadLine()
                    If line Is Nothing Then Return
                    SyncLock Commands
                        Commands.Add(line) : lines.Add(line)
                    End SyncLock
                    If authLines > 0 Then
                        authLines -= 1
                        If authLines > 0 Then
                            reply("334 UGFzc3dvcmQ6")
                        Else
                            reply(If(Password Is Nothing OrElse line = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(Password)), "235 OK", "535 No"))
                        End If
                    ElseIf line.StartsWith("EHLO") Then
                        reply("250-test")
                        Threading.Thread.Sleep(50)
                        reply("250 AUTH LOGIN")
                    ElseIf line = "STARTTLS" Then
                        reply("454 TLS not available")
                    ElseIf line = "AUTH LOGIN" Then
                        authLines = 2
                        reply("334 VXNlcm5hbWU6")
                    ElseIf line.StartsWith("RCPT TO") AndAlso line.Contains("<" & RejectAddress & ">") Then
                        reply("550 No such user")
                    ElseIf line = "DATA" Then
                        reply("354 Go ahead")
                        Dim msg As New Text.StringBuilder()
                        Do
                            line = r.ReadLine()
                            If line Is Nothing Then Return
                            If line = "." Then Exit Do
                            msg.Append(line).Append(vbCrLf)
                        Loop
                        SyncLock Messages
                            Messages.Add(msg.ToString())
                        End SyncLock
                        reply(If(RejectData, "554 Rejected", "250 Queued"))
                    ElseIf line = "QUIT" Then
                        reply("221 Bye")
                        Return
                    Else
                        reply("250 OK")
                    End If
                Loop
            End Using
        Catch ex As Exception
            ' The client went away.
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _listener.Stop()
    End Sub
End Class
