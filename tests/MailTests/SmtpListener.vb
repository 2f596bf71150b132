''' <summary>
''' A tiny SMTP server on 127.0.0.1 for the tests. It takes connections one after another, records
''' every command line and every message (the lines between DATA and "."), and answers 220, 250
''' (to EHLO in two lines and two writes),
''' 334/235 (AUTH LOGIN), 354 and 221. RCPT TO naming RejectAddress gets 550.
''' </summary>
Public Class SmtpListener
    Implements IDisposable

    Private ReadOnly _listener As New TcpListener(IPAddress.Loopback, 0)
    Public ReadOnly Commands As New List(Of String)
    Public ReadOnly Messages As New List(Of String)
    Public Property RejectAddress As String = "-"
    Public Property Connections As Integer

    Public Sub New()
        _listener.Start()
        Dim t As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(_listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Private Sub Serve()
        Try
            Do
                Using c As TcpClient = _listener.AcceptTcpClient(), s As NetworkStream = c.GetStream(), r As New StreamReader(s, Encoding.UTF8)
                    Connections += 1
                    Session(s, r)
                End Using
            Loop
        Catch ex As Exception
            ' The listener was stopped, or the client went away.
        End Try
    End Sub

    Private Sub Session(s As NetworkStream, r As StreamReader)
        Dim reply = Sub(text As String)
                        Dim b = Encoding.ASCII.GetBytes(text & vbCrLf)
                        s.Write(b, 0, b.Length)
                    End Sub
        Dim authLines As Integer = 0
        reply("220 test ESMTP")
        Do
            Dim line As String = r.ReadLine()
            If line Is Nothing Then Return
            SyncLock Commands
                Commands.Add(line)
            End SyncLock
            If authLines > 0 Then
                authLines -= 1
                reply(If(authLines > 0, "334 UGFzc3dvcmQ6", "235 OK"))
            ElseIf line.StartsWith("EHLO") Then
                ' A multi-line reply in two writes, as real servers often send it.
                reply("250-test")
                Threading.Thread.Sleep(50)
                reply("250 AUTH LOGIN")
            ElseIf line = "AUTH LOGIN" Then
                authLines = 2
                reply("334 VXNlcm5hbWU6")
            ElseIf line.StartsWith("RCPT TO") AndAlso line.Contains("<" & RejectAddress & ">") Then
                reply("550 No such user")
            ElseIf line = "DATA" Then
                reply("354 Go ahead")
                Dim msg As New StringBuilder()
                Do
                    line = r.ReadLine()
                    If line Is Nothing Then Return
                    If line = "." Then Exit Do
                    msg.Append(line).Append(vbCrLf)
                Loop
                SyncLock Messages
                    Messages.Add(msg.ToString())
                End SyncLock
                reply("250 Queued")
            ElseIf line = "QUIT" Then
                reply("221 Bye")
                Return
            Else
                reply("250 OK")
            End If
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _listener.Stop()
    End Sub
End Class
