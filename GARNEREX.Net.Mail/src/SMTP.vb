' Sends mail over SMTP on a TCP connection, opened directly or through a proxy client from the
' Starksoft library, with TLS either from the start (Ssl) or after STARTTLS (Tls). Connect opens
' the connection and does any immediate handshake. TestLogon and SendMsg then read the greeting,
' send EHLO and, when a user is set, log on with AUTH LOGIN; SendMsg goes on to send the envelope
' and a multipart MIME message built header by header. For HTML bodies, local image, background
' and background-sound paths are replaced by cid references, and those files are sent as extra
' parts ahead of the attachments. All traffic passes through SendData and ReceiveData, which use
' the SSL stream once it is authenticated and report failures through ErrorOccurred instead of
' throwing.
Imports Starksoft.Net.Proxy
Imports System.Net.Mail
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
''' <summary>
''' Sends one message per connection over SMTP. Call Connect first, then TestLogon or SendMsg,
''' then Disconnect. Both TestLogon and SendMsg begin by reading the server greeting, so each
''' expects a connection on which nothing has been read yet. SendMsgOnly instead sends several
''' messages over one connection.
''' </summary>
Public Class SMTP
    ''' <summary>
    ''' Set by Connect, either directly or from the proxy client's CreateConnection, and released by
    ''' Disconnect. Its socket carries all traffic until an SSL stream has been authenticated.
    ''' </summary>
    Private _tcp As TcpClient = Nothing

    ''' <summary>
    ''' Created by Connect for Ssl, or after STARTTLS for Tls. It stays Nothing on a plain
    ''' connection. Once IsAuthenticated is true, SendData and ReceiveData go through it instead of
    ''' the raw socket.
    ''' </summary>
    Private _sslStream As SslStream
    Private _proxyHost As String = String.Empty
    Private _proxyPort As Integer
    Private _proxyUser As String = String.Empty
    Private _proxyPasswd As String = String.Empty
    Private _smtpUser As String = String.Empty
    Private _smtpPasswd As String = String.Empty
    ''' <summary>
    ''' Passed unchanged to ProxyClientFactory. It is only used when ProxyHost is not empty.
    ''' </summary>
    Private _proxyProtocol As ProxyType
    ''' <summary>
    ''' Connect overwrites this with the host it actually connected to. Every EHLO argument and TLS
    ''' target name then follows the connected host, whatever SMTPServer held before.
    ''' </summary>
    Private _smtpServer As String = String.Empty
    ''' <summary>
    ''' Ssl starts TLS in Connect, before the greeting. Tls sends STARTTLS after the first EHLO. Any
    ''' other value leaves the connection on the plain socket.
    ''' </summary>
    Private _protocol As SecureProtocol
    ' SendMsgOnly sets _oneByOne for its call. _loggedOn is set once such a call has logged
    ' on, so later calls on the same connection start at MAIL FROM. Connect clears it.
    Private _oneByOne As Boolean
    Private _loggedOn As Boolean
    ' Matches the rest of a src= or background= whose value has a scheme, such as https:, cid: or
    ' data:. Such a reference stays as it is in the body; only a local path (or file:) is sent
    ' as a resource. A drive letter such as C: is a single character, so it is no scheme.
    Private Const SchemeRef As String = "(?i)^\s*=\s*[""']?(?!file:)[a-z][a-z0-9+.-]+:"

    ''' <summary>
    ''' The ids follow the call order: Connect raises 0, SendMsg raises 1 to 14 and Disconnect
    ''' raises 15. A plain-text body skips 5 to 7.
    ''' </summary>
    Public Event Progress(id As Integer, desc As String)
    ''' <summary>
    ''' Carries either an exception's ToString or a fixed text. The public methods return False
    ''' after raising it. SendData and ReceiveData only raise it and return normally.
    ''' </summary>
    Public Event ErrorOccurred(desc As String)
    Public Property ProxyProtocol() As ProxyType
        Get
            Return _proxyProtocol
        End Get
        Set(ByVal value As ProxyType)
            _proxyProtocol = value
        End Set
    End Property
    Public Property Protocol() As SecureProtocol
        Get
            Return _protocol
        End Get
        Set(ByVal value As SecureProtocol)
            _protocol = value
        End Set
    End Property
    Public Property ProxyHost() As String
        Get
            Return _proxyHost
        End Get
        Set(ByVal value As String)
            _proxyHost = value
        End Set
    End Property
    Public Property ProxyPort() As Integer
        Get
            ' Zero, the unset default, reads back as 1080. Setting 0 therefore also gives 1080.
            If _proxyPort = 0 Then Return 1080
            Return _proxyPort
        End Get
        Set(ByVal value As Integer)
            _proxyPort = value
        End Set
    End Property
    Public Property ProxyUser() As String
        Get
            Return _proxyUser
        End Get
        Set(ByVal value As String)
            _proxyUser = value
        End Set
    End Property

    Public Property ProxyPasswd() As String
        Get
            Return _proxyPasswd
        End Get
        Set(ByVal value As String)
            _proxyPasswd = value
        End Set
    End Property


    Public Property SMTPServer() As String
        Get
            Return _smtpServer
        End Get
        Set(ByVal value As String)
            _smtpServer = value
        End Set
    End Property
    Public Property SMTPUser() As String
        Get
            Return _smtpUser
        End Get
        Set(ByVal value As String)
            _smtpUser = value
        End Set
    End Property
    Public Property SMTPPasswd() As String
        Get
            Return _smtpPasswd
        End Get
        Set(ByVal value As String)
            _smtpPasswd = value
        End Set
    End Property
    ''' <summary>
    ''' Disconnects this instance.
    ''' </summary>
    Public Sub Disconnect()
        ' Each close step runs even if an earlier one throws. On a plain connection _sslStream is
        ' Nothing, so its Close fails and is skipped, but the TcpClient is still closed.
        On Error Resume Next
        RaiseEvent Progress(15, "Disconnecting from the SMTP server...")
        _sslStream.Close()
        _sslStream = Nothing
        _tcp.Close()
        _tcp = Nothing
    End Sub
    ''' <summary>
    ''' Tests the logon.
    ''' </summary>
    ''' <returns>True if logon successfully,otherwise returns False.</returns>
    Public Function TestLogon() As Boolean
        Dim msg As String = String.Empty
        Try

            ' The connection check follows Protocol. For Ssl it needs the handshake from Connect
            ' to have succeeded; otherwise it needs the socket to be connected.
            If Protocol = SecureProtocol.Ssl Then
                If Not _sslStream.IsAuthenticated Then
                    Return False
                End If
            Else
                If Not _tcp.Connected Then Return False
            End If

            ' This reads the server greeting, so it must be the first read on this connection. A
            ' greeting such as "220 ready" passes because only its first character is checked.
            If Not Left(ReceiveData, 1) = "2" Then Return False
            If SMTPUser.Length > 0 Or Protocol = SecureProtocol.Tls Then


                ' EHLO is sent here when a user is set or Tls is asked. Otherwise the single
                ' EHLO is sent below and its reply is checked at the end.
                SendData("EHLO " & SMTPServer & vbCrLf)

                If Not Left(ReceiveData, 1) = "2" Then Return False
                If Protocol = SecureProtocol.Tls Then
                    SendData("STARTTLS" & vbCrLf)
                    msg = ReceiveData()
                    ' A STARTTLS reply is accepted when it starts with 2 or 3. Anything else ends
                    ' the test without starting TLS.
                    If Not (Left(msg, 1) = "2" Or Left(msg, 1) = "3") Then

                        Return False
                    End If
                    ' Create an SSL stream that will close the client's stream.

                    _sslStream = New SslStream(_tcp.GetStream(), False, AddressOf ValidateServerCertificate)
                    ' The stream wraps the same socket. ValidateServerCertificate rejects any
                    ' policy error, in which case AuthenticateAsClient throws, the Catch raises
                    ' ErrorOccurred and the method returns False.
                    _sslStream.AuthenticateAsClient(SMTPServer)

                    ' The session starts over after STARTTLS, so EHLO is sent again. With no
                    ' user to log on, its reply is the one checked at the end; otherwise it is
                    ' read but not checked.
                    SendData("EHLO " & SMTPServer & vbCrLf)
                    If SMTPUser.Length = 0 Then GoTo ehloSent
                    ReceiveData()

                End If
                ' AUTH LOGIN expects the user name and the password as separate Base64 lines of
                ' their UTF-8 bytes. For example, "user" is sent as "dXNlcg==".
                SendData("AUTH LOGIN" & vbCrLf)
                msg = ReceiveData()
                If Not (Left(msg, 1) = "2" Or Left(msg, 1) = "3") Then

                    Return False
                End If

                SendData(Convert.ToBase64String(Encoding.UTF8.GetBytes(SMTPUser)) & vbCrLf)
                msg = ReceiveData()
                If Not (Left(msg, 1) = "2" Or Left(msg, 1) = "3") Then

                    Return False
                End If

                ' The reply to the password is not read here. It is read at ehloSent, so the final
                ' check also covers the logon result.
                SendData(Convert.ToBase64String(Encoding.UTF8.GetBytes(SMTPPasswd)) & vbCrLf)

            Else
                SendData("EHLO " & SMTPServer & vbCrLf)
            End If
ehloSent:
            ' This one reply decides the result. It answers the password when a user is set, or
            ' the single EHLO otherwise. A first character of 2 or 3 counts as success.
            msg = ReceiveData()
            If Not (Left(msg, 1) = "2" Or Left(msg, 1) = "3") Then

                Return False
            End If

        Catch ex As Exception
            RaiseEvent ErrorOccurred(ex.ToString)
            Return False
        End Try

        ' No QUIT is sent and the connection stays open, so Disconnect is still needed.
        Return True

    End Function
    ''' <summary>
    ''' Connects the specified SMTP server.
    ''' </summary>
    ''' <param name="smtpServer">The SMTP server.</param>
    ''' <param name="smtpPort">The SMTP port.</param>
    ''' <returns>True if connects successfully,otherwise returns False.</returns>
    Public Function Connect(smtpServer As String, Optional smtpPort As Integer = 25) As Boolean
        RaiseEvent Progress(0, "Searching and connecting to the SMTP server...")
        ' A new connection needs a new greeting and logon. Clearing this makes the next
        ' SendMsgOnly start from the greeting again.
        _loggedOn = False
        Dim port As Integer
        ' Out-of-range ports fall back to 25. For example, both 0 and 70000 connect on port 25.
        If smtpPort < 1 Or smtpPort > 65535 Then
            port = 25
        Else
            port = smtpPort
        End If
        Try

            ' A proxy is used only when ProxyHost is set. Credentials are passed only when
            ' ProxyUser is set, and ProxyPort gives 1080 when it is unset. CreateConnection
            ' returns a TcpClient already tunnelled to smtpServer:port.
            If ProxyHost.Length > 0 Then
                Dim proxyClient As IProxyClient = Nothing
                Dim factory As ProxyClientFactory = New ProxyClientFactory()
                If ProxyUser.Length > 0 Then
                    proxyClient = factory.CreateProxyClient(ProxyProtocol, ProxyHost, ProxyPort, ProxyUser, ProxyPasswd)
                Else
                    proxyClient = factory.CreateProxyClient(ProxyProtocol, ProxyHost, ProxyPort)
                End If

                _tcp = proxyClient.CreateConnection(smtpServer, port)
            Else
                _tcp = New TcpClient(smtpServer, port)
            End If

            ' These socket timeouts are in milliseconds. A receive that times out throws inside
            ' ReceiveData, which returns an empty string, so the caller's first-character check
            ' fails.
            _tcp.SendTimeout = 142222
            _tcp.ReceiveTimeout = 16000
            _smtpServer = smtpServer

            ' For Ssl the handshake happens here, before the greeting, and the result reflects it.
            ' For other protocols only the socket state is reported.
            If Protocol = SecureProtocol.Ssl Then
                ' Create an SSL stream that will close the client's stream.

                _sslStream = New SslStream(_tcp.GetStream(), False, AddressOf ValidateServerCertificate)
                _sslStream.AuthenticateAsClient(smtpServer)
                Return _sslStream.IsAuthenticated
            Else
                Return _tcp.Connected
            End If


        Catch ex As Exception
            ' Proxy, name-resolution, connection and handshake failures all end here as False.
            RaiseEvent ErrorOccurred(ex.ToString)
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Sends the MSG.
    ''' </summary>
    ''' <param name="msg">The message.</param>
    ''' <returns>True if send successfully,otherwise return False.</returns>
    Public Function SendMsg(ByVal msg As TMailMessage) As Boolean

        ' msgtmp holds the header or the reply in hand. scanned collects body text already
        ' processed. pos and tagEnd are character positions, 1-based as InStr and Mid use them.
        Dim msgtmp As String = String.Empty
        Dim bgPicturePath As String
        Dim bgSoundPath As String
        Dim scanned As String = String.Empty
        Dim pos As Integer
        Dim tagEnd As Integer
        Dim imageIndex As Integer
        scanned = String.Empty
        ' A 1-based VB Collection of FileInfo objects, one per local image, in the order the
        ' images appear in the body.
        Dim imageFiles As New Collection()
        bgPicturePath = String.Empty
        bgSoundPath = String.Empty
        ' The HTML steps rewrite msg.Body in place. The original is kept so that every exit path
        ' can put it back.
        Dim origBody As String = String.Empty
        If msg IsNot Nothing Then origBody = msg.Body
        Try
            If Protocol = SecureProtocol.Ssl Then
                If Not _sslStream.IsAuthenticated Then
                    RaiseEvent ErrorOccurred("Lost SMTP connection.")
                    GoTo failed
                End If
            Else
                If Not _tcp.Connected Then
                    RaiseEvent ErrorOccurred("Lost SMTP connection.")
                    GoTo failed
                End If
            End If
            ' This is true only in one-by-one mode after an earlier call on this connection has
            ' logged on. Such a call skips the greeting, STARTTLS and AUTH and goes straight to
            ' the envelope.
            If _loggedOn Then GoTo envelope

            If Not Left(ReceiveData, 1) = "2" Then
                RaiseEvent ErrorOccurred("Received error message after connected.")
                GoTo failed
            End If
            RaiseEvent Progress(1, "Authenticating the logon information...")
            ' Tls asks for STARTTLS whether or not a user logs on.
            If SMTPUser.Length > 0 Or Protocol = SecureProtocol.Tls Then


                ' This follows the same logon sequence as TestLogon: EHLO, optional STARTTLS with
                ' a second EHLO, then AUTH LOGIN with user and password.
                SendData("EHLO " & SMTPServer & vbCrLf)

                If Not Left(ReceiveData, 1) = "2" Then
                    RaiseEvent ErrorOccurred("Received error message after sent EHLO command.")
                    GoTo failed
                End If
                If Protocol = SecureProtocol.Tls Then
                    SendData("STARTTLS" & vbCrLf)
                    msgtmp = ReceiveData()
                    If Not (Left(msgtmp, 1) = "2" Or Left(msgtmp, 1) = "3") Then
                        RaiseEvent ErrorOccurred("Received error message after sent STARTTLS command.")
                        GoTo failed
                    End If
                    ' Create an SSL stream that will close the client's stream.

                    _sslStream = New SslStream(_tcp.GetStream(), False, AddressOf ValidateServerCertificate)
                    ' If the certificate is rejected this throws, and the outer Catch restores the
                    ' body and returns False.
                    _sslStream.AuthenticateAsClient(SMTPServer)


                    SendData("EHLO " & SMTPServer & vbCrLf)
                    ' With no user to log on, the reply to this EHLO is the one checked below.
                    If SMTPUser.Length = 0 Then GoTo ehloSent
                    ReceiveData()
                End If
                SendData("AUTH LOGIN" & vbCrLf)
                msgtmp = ReceiveData()
                If Not (Left(msgtmp, 1) = "2" Or Left(msgtmp, 1) = "3") Then
                    RaiseEvent ErrorOccurred("Received error message after sent AUTH LOGIN command.")
                    GoTo failed
                End If

                SendData(Convert.ToBase64String(Encoding.UTF8.GetBytes(SMTPUser)) & vbCrLf)
                msgtmp = ReceiveData()
                If Not (Left(msgtmp, 1) = "2" Or Left(msgtmp, 1) = "3") Then
                    RaiseEvent ErrorOccurred("Received error message after encrypted user name.")
                    GoTo failed
                End If

                ' As in TestLogon, the reply to the password is read at ehloSent.
                SendData(Convert.ToBase64String(Encoding.UTF8.GetBytes(SMTPPasswd)) & vbCrLf)


            Else
                SendData("EHLO " & SMTPServer & vbCrLf)
            End If
ehloSent:
            msgtmp = ReceiveData()
            If Not (Left(msgtmp, 1) = "2" Or Left(msgtmp, 1) = "3") Then
                RaiseEvent ErrorOccurred("Received error message after logged in.")
                GoTo failed
            End If
            ' Only SendMsgOnly keeps the logon for later calls. A plain SendMsg ends with QUIT, so
            ' the flag stays False.
            _loggedOn = _oneByOne
envelope:
            With msg
                origBody = .Body

                RaiseEvent Progress(2, "Sending the envelope...")
                ' The envelope sender comes from Sender, while the From header below comes from
                ' From, so the two can differ.
                SendData("MAIL FROM: <" & .Sender.Address & ">" & vbCrLf)

                If Not Left(ReceiveData, 1) = "2" Then
                    RaiseEvent ErrorOccurred("Received error message after sent MAIL FROM command.")
                    GoTo failed
                End If

                ' Each To, CC and Bcc address gets its own RCPT TO, and any reply not starting
                ' with 2 stops the send. Bcc addresses appear only here and never in the headers.
                For Each addr As MailAddress In .To

                    SendData("RCPT TO: <" & addr.Address & ">" & vbCrLf)

                    If Not Left(ReceiveData, 1) = "2" Then
                        RaiseEvent ErrorOccurred("Received error message when sending RCPT TO (To) command.")
                        GoTo failed
                    End If

                Next
                For Each addr As MailAddress In .CC

                    SendData("RCPT TO: <" & addr.Address & ">" & vbCrLf)

                    If Not Left(ReceiveData, 1) = "2" Then
                        RaiseEvent ErrorOccurred("Received error message when sending RCPT TO (CC) command.")
                        GoTo failed
                    End If

                Next
                For Each addr As MailAddress In .Bcc

                    SendData("RCPT TO: <" & addr.Address & ">" & vbCrLf)

                    If Not Left(ReceiveData, 1) = "2" Then
                        RaiseEvent ErrorOccurred("Received error message when sending RCPT TO (BCC) command.")
                        GoTo failed
                    End If

                Next


                ' A server accepts DATA with a 3xx reply such as 354, which is why 3 is allowed
                ' here.
                SendData("DATA" & vbCrLf)
                msgtmp = ReceiveData()
                If Not (Left(msgtmp, 1) = "2" Or Left(msgtmp, 1) = "3") Then
                    RaiseEvent ErrorOccurred("Received error message after sent DATA command.")
                    GoTo failed
                End If

                RaiseEvent Progress(3, "Sending mail header...")

                ' Each header is sent as it is built. A display name is sent as a UTF-8 Base64
                ' encoded-word, or the address's User part is used when the name is blank. For
                ' example, "Ann" becomes "=?UTF-8?B?QW5u?=".
                msgtmp = ""
                If .ReplyTo.Address.Length > 0 Then
                    msgtmp = "Reply-To: " & Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(If(.ReplyTo.DisplayName.Trim.Length = 0, .ReplyTo.User, .ReplyTo.DisplayName))) & "?=" & Chr(34) & " <" & .ReplyTo.Address & ">" & vbCrLf
                    SendData(msgtmp)
                    msgtmp = ""
                End If

                If .From.Address.Length > 0 Then
                    msgtmp = "From: " & Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(If(.From.DisplayName.Trim.Length = 0, .From.User, .From.DisplayName))) & "?=" & Chr(34) & " <" & .From.Address & ">" & vbCrLf
                    SendData(msgtmp)
                    msgtmp = ""
                End If
                If .To.Count > 0 Then
                    msgtmp &= "To: "
                    For Each addr As MailAddress In .To

                        msgtmp &= Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(If(addr.DisplayName.Trim.Length = 0, addr.User, addr.DisplayName))) & "?=" & Chr(34) & " <" & addr.Address & ">, "
                    Next
                    ' This removes the ", " after the last address before the line end.
                    msgtmp = Left(msgtmp, msgtmp.Length - 2) & vbCrLf
                    SendData(msgtmp)
                Else
                    ' With no To addresses, a fixed placeholder header is still written.
                    msgtmp &= "To: <Undisclosed-Recipient>" & vbCrLf
                    SendData(msgtmp)
                End If
                msgtmp = ""
                If .CC.Count > 0 Then
                    msgtmp &= "Cc: "
                    For Each addr As MailAddress In .CC

                        msgtmp &= Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(If(addr.DisplayName.Trim.Length = 0, addr.User, addr.DisplayName))) & "?=" & Chr(34) & " <" & addr.Address & ">, "
                    Next
                    msgtmp = Left(msgtmp, msgtmp.Length - 2) & vbCrLf
                    SendData(msgtmp)
                    msgtmp = ""
                End If
                ' A non-blank SendTime is written as given, without any check of its format.
                If .SendTime.Trim.Length = 0 Then
                    ' The Date line is built from the current local time as weekday, day,
                    ' month name, year, HH:mm:ss and the zone, such as +0100. Weekday counts
                    ' Sunday as 1.
                    msgtmp &= "Date: " & TDateTime.GetEnglishWeekdayName(Weekday(Now, FirstDayOfWeek.Sunday)) & ", " & Now.Day & " " & TDateTime.GetEnglishMonthName(Month(Now)) & " " & Year(Now) & " " & Format(Now, "HH:mm:ss") & " " & Replace(Format(Now, "zzz"), ":", "") & vbCrLf
                Else
                    msgtmp &= "Date: " & .SendTime & vbCrLf
                End If
                SendData(msgtmp)
                If .Subject.Trim.Length > 0 Then
                    msgtmp = "Subject: " & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(.Subject)) & "?=" & vbCrLf
                    SendData(msgtmp)
                End If
                ' A new GUID in "N" format, 32 hex digits without hyphens, gives each message its
                ' own Message-ID.
                msgtmp = "Message-ID: <" & Guid.NewGuid().ToString("N") & "@TALMELIX.Net.Mail.SMTP@TALMELIX>" & vbCrLf
                SendData(msgtmp)
                msgtmp = "MIME-Version: 1.0" & vbCrLf
                SendData(msgtmp)
                ' One fixed boundary string separates every part. With "--" appended, it also
                ' closes the message at the end.
                msgtmp = "Content-Type: multipart/mixed;" & vbCrLf
                msgtmp &= vbTab & "boundary=" & Chr(34) & "====000TALMELIX.Net.Mail.SMTPSeparator====" & Chr(34) & vbCrLf
                SendData(msgtmp)
                msgtmp = "X-Priority: " & .Priority & vbCrLf
                SendData(msgtmp)
                msgtmp = "X-Mailer: TALMELIX.Net.Mail.SMTP" & vbCrLf
                SendData(msgtmp)
                msgtmp = "X-CompanyURL: http://www.vendor.example" & vbCrLf
                SendData(msgtmp)
                ' The receipt header goes to ReceiptReceiver, or to From when that address is
                ' blank.
                If .Receipt Then

                    If .ReceiptReceiver.Address.Trim.Length = 0 Then
                        msgtmp = "Disposition-Notification-To: " & Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(If(.From.DisplayName.Trim.Length = 0, .From.User, .From.DisplayName))) & "?=" & Chr(34) & " <" & .From.Address & ">" & vbCrLf
                    Else
                        msgtmp = "Disposition-Notification-To: " & Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(If(.ReceiptReceiver.DisplayName.Trim.Length = 0, .ReceiptReceiver.User, .ReceiptReceiver.DisplayName))) & "?=" & Chr(34) & " <" & .ReceiptReceiver.Address & ">" & vbCrLf
                    End If
                    SendData(msgtmp)
                End If

                ' The empty line ends the header block.
                SendData(vbCrLf)


                RaiseEvent Progress(4, "Sending mail body...")

                msgtmp = "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
                SendData(msgtmp)
                msgtmp = "--====000TALMELIX.Net.Mail.SMTPSeparator====" & vbCrLf
                SendData(msgtmp)
                ' HTML bodies go through resource rewriting. Plain text jumps to content and skips
                ' progress steps 5 to 7, with msgtmp still holding the open Content-Type line that
                ' content completes.
                If .IsBodyHtml() Then
                    msgtmp = "Content-Type: text/html; "
                Else
                    msgtmp = "Content-Type: text/plain; "
                    GoTo content
                End If


                RaiseEvent Progress(5, "Processing inner resources...")
                imageIndex = 0
                scanned = ""
                Do
                    ' Each <img ... src="path" with a local path has the path replaced by a cid
                    ' reference. The removed path is queued in imageFiles in order. Consumed text
                    ' builds up in scanned, and the rest of the body is appended after the loop.
                    ' Positions found in LCase(.Body) index .Body directly because lower-casing
                    ' keeps the length.
                    pos = InStr(1, LCase(.Body), "<img", CompareMethod.Binary)
                    If pos < 1 Then Exit Do
                    ' Worked example: <img src="a.png"> leaves scanned as <img
                    ' src=cid:TNMSINNERRESOURCES00 and the body as >. It also queues a.png. Both
                    ' quotes around the path are dropped.
                    scanned &= Mid(.Body, 1, pos + 3)
                    .Body = Mid(.Body, pos + 4)
                    pos = InStr(1, LCase(.Body), "src", CompareMethod.Binary)
                    If pos < 1 Then Exit Do
                    scanned &= Mid(.Body, 1, pos + 2)
                    .Body = Mid(.Body, pos + 3)
                    ' A reference with a scheme stays in the body. The text up to "src" is already
                    ' in scanned, so the next pass searches after it.
                    If RegularExpressions.Regex.IsMatch(.Body, SchemeRef) Then Continue Do
                    pos = InStr(1, .Body, Chr(34), CompareMethod.Binary)
                    If pos < 1 Then Exit Do
                    scanned &= Mid(.Body, 1, pos - 1)
                    .Body = Mid(.Body, pos + 1)
                    ' The index counts from 00. The third local image therefore becomes
                    ' cid:TNMSINNERRESOURCES02 and matches the Content-ID written for
                    ' imageFiles(3).
                    scanned &= "cid:TNMSINNERRESOURCES" & Format(imageIndex, "00")
                    pos = InStr(1, .Body, Chr(34), CompareMethod.Binary)
                    If pos < 1 Then Exit Do
                    ' A relative path is later resolved by FileInfo against the process's current
                    ' directory.
                    imageFiles.Add(New FileInfo(Mid(.Body, 1, pos - 1)))
                    .Body = Mid(.Body, pos + 1)
                    imageIndex += 1
                Loop
                .Body = scanned & .Body


                RaiseEvent Progress(6, "Processing the background picture...")
                scanned = ""
                ' Only the first background= is handled. The quoted form is tried first; the
                ' unquoted form ends at the first space or at ">", whichever comes first.
                pos = InStr(1, LCase(.Body), "background=" & Chr(34), CompareMethod.Binary)
                If pos < 1 Then
                    pos = InStr(1, LCase(.Body), "background=", CompareMethod.Binary)
                    If pos < 1 Then GoTo bgSound
                    If RegularExpressions.Regex.IsMatch(Mid(.Body, pos + 10), SchemeRef) Then GoTo bgSound
                    ' "background" is 10 characters, so pos + 10 is the "=". It is kept in
                    ' scanned, and the path starts just after it.
                    scanned &= Mid(.Body, 1, pos + 10)
                    .Body = Mid(.Body, pos + 11)
                    pos = InStr(1, .Body, " ", CompareMethod.Binary)

                    tagEnd = InStr(1, .Body, ">", CompareMethod.Binary)
                    ' If there is no space, or the first space lies past the tag's ">", the path
                    ' runs up to ">". For example, <body background=bg.jpg> captures bg.jpg and
                    ' becomes <body background=cid:TNMSBACKGROUNDPICTURE>.
                    If pos < 1 Or pos > tagEnd Then
                        bgPicturePath = Mid(.Body, 1, tagEnd - 1)
                        .Body = scanned & "cid:TNMSBACKGROUNDPICTURE" & Mid(.Body, tagEnd)
                    Else
                        bgPicturePath = Mid(.Body, 1, pos - 1)
                        .Body = scanned & "cid:TNMSBACKGROUNDPICTURE" & Mid(.Body, pos)
                    End If


                Else
                    If RegularExpressions.Regex.IsMatch(Mid(.Body, pos + 10), SchemeRef) Then GoTo bgSound
                    scanned &= Mid(.Body, 1, pos + 10)
                    ' pos + 12 skips both the "=" and the opening quote. The closing quote is
                    ' dropped as well, so the cid reference is left unquoted.
                    .Body = Mid(.Body, pos + 12)
                    pos = InStr(1, .Body, Chr(34), CompareMethod.Binary)
                    bgPicturePath = Mid(.Body, 1, pos - 1)
                    .Body = scanned & "cid:TNMSBACKGROUNDPICTURE" & Mid(.Body, pos + 1)
                End If
bgSound:
                RaiseEvent Progress(7, "Processing the background sound...")
                scanned = ""
                ' Only the first tag is handled. Upper-casing keeps the length, so the position
                ' indexes .Body directly.
                pos = InStr(1, UCase(.Body), "<BGSOUND", CompareMethod.Binary)
                If pos < 1 Then GoTo soundDone
                scanned &= Mid(.Body, 1, pos + 7)
                .Body = Mid(.Body, pos + 8)
                ' The src and its opening quote must come before the tag's ">".
                pos = InStr(1, LCase(.Body), "src", CompareMethod.Binary)
                If pos < 1 Or pos > InStr(1, .Body, ">", CompareMethod.Binary) Then GoTo soundDone
                scanned &= Mid(.Body, 1, pos + 2)
                .Body = Mid(.Body, pos + 3)
                pos = InStr(1, .Body, Chr(34), CompareMethod.Binary)
                If pos < 1 Or pos > InStr(1, .Body, ">", CompareMethod.Binary) Then GoTo soundDone
                scanned &= Mid(.Body, 1, pos - 1)
                .Body = Mid(.Body, pos + 1)
                ' The path between the quotes is replaced, and both quotes are dropped, as with
                ' images.
                scanned &= "cid:TNMSBACKGROUNDSOUND"
                pos = InStr(1, .Body, Chr(34), CompareMethod.Binary)
                If pos < 1 Then GoTo soundDone
                bgSoundPath = Mid(.Body, 1, pos - 1)
                .Body = Mid(.Body, pos + 1)
soundDone:
                ' What was scanned comes back in front of the rest, also when the tag has no
                ' double-quoted src.
                .Body = scanned & .Body
content:
                RaiseEvent Progress(8, "Sending the content...")
                ' msgtmp still holds the text/html or text/plain start of the line, which gets its
                ' charset here.
                msgtmp &= "charset=" & Chr(34) & "utf-8" & Chr(34) & vbCrLf
                SendData(msgtmp)
                msgtmp = "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
                SendData(msgtmp)


                ' The body, now holding cid references, is sent as Base64 of its UTF-8 bytes in
                ' lines of 76 characters, as are the files below.
                SendData(Convert.ToBase64String(Encoding.UTF8.GetBytes(.Body), Base64FormattingOptions.InsertLineBreaks))
                RaiseEvent Progress(9, "Sending the inner resources...")
                ' pos is reused as the counter. The rewriting that needed it as a position is
                ' finished.
                For pos = 1 To imageFiles.Count
                    SendData(vbCrLf)
                    SendData("--====000TALMELIX.Net.Mail.SMTPSeparator====" & vbCrLf)
                    ' Every inline part carries the same fixed name. The cid reference in the body
                    ' finds its part by Content-ID.
                    SendData("Content-Type: application/octet-stream; name=" & Chr(34) & "f" & Chr(34) & vbCrLf)
                    SendData("Content-Transfer-Encoding: base64" & vbCrLf)
                    ' Collection indexes start at 1, so imageFiles(1) gets
                    ' <TNMSINNERRESOURCES00>. This matches the numbering in the image loop.
                    SendData("Content-ID: <TNMSINNERRESOURCES" & Format(pos - 1, "00") & ">" & vbCrLf)
                    SendData(vbCrLf)
                    ' A missing or unreadable file throws into the outer Catch. That raises
                    ' ErrorOccurred, restores the body and returns False.
                    SendData(Convert.ToBase64String(IO.File.ReadAllBytes(CType(imageFiles(pos), FileInfo).FullName), Base64FormattingOptions.InsertLineBreaks))
                    SendData(vbCrLf)
                Next
                RaiseEvent Progress(10, "Sending the background picture...")
                ' A part is sent only when a background path was captured above.
                If bgPicturePath.Length > 0 Then
                    SendData(vbCrLf)
                    SendData("--====000TALMELIX.Net.Mail.SMTPSeparator====" & vbCrLf)
                    SendData("Content-Type: application/octet-stream; name=" & Chr(34) & "f" & Chr(34) & vbCrLf)
                    SendData("Content-Transfer-Encoding: base64" & vbCrLf)
                    SendData("Content-ID: <TNMSBACKGROUNDPICTURE>" & vbCrLf)
                    SendData(vbCrLf)
                    SendData(Convert.ToBase64String(IO.File.ReadAllBytes(bgPicturePath), Base64FormattingOptions.InsertLineBreaks))
                    SendData(vbCrLf)
                End If
                RaiseEvent Progress(11, "Sending the backgroud sound...")
                If Len(bgSoundPath) > 0 Then
                    SendData(vbCrLf)
                    SendData("--====000TALMELIX.Net.Mail.SMTPSeparator====" & vbCrLf)
                    SendData("Content-Type: application/octet-stream; name=" & Chr(34) & "f" & Chr(34) & vbCrLf)
                    SendData("Content-Transfer-Encoding: base64" & vbCrLf)
                    SendData("Content-ID: <TNMSBACKGROUNDSOUND>" & vbCrLf)
                    SendData(vbCrLf)
                    SendData(Convert.ToBase64String(IO.File.ReadAllBytes(bgSoundPath), Base64FormattingOptions.InsertLineBreaks))
                    SendData(vbCrLf)
                End If
                RaiseEvent Progress(12, "Sending the attachments...")
                msgtmp = ""
                ' The file name goes into both the Content-Type name and the Content-Disposition
                ' filename as a UTF-8 Base64 encoded-word. Each file is read whole into memory.
                If Not .Attachments Is Nothing Then
                    For Each fi As FileInfo In .Attachments
                        SendData(vbCrLf)
                        SendData("--====000TALMELIX.Net.Mail.SMTPSeparator====" & vbCrLf)
                        SendData("Content-Type: application/octet-stream; name=" & Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(fi.Name)) & "?=" & Chr(34) & vbCrLf)
                        SendData("Content-Transfer-Encoding: base64" & vbCrLf)
                        SendData("Content-Disposition: attachment; filename=" & Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(fi.Name)) & "?=" & Chr(34) & vbCrLf & vbCrLf)
                        SendData(Convert.ToBase64String(IO.File.ReadAllBytes(fi.FullName), Base64FormattingOptions.InsertLineBreaks))
                        SendData(vbCrLf)
                    Next
                End If
                SendData(vbCrLf)
                SendData(vbCrLf & "--====000TALMELIX.Net.Mail.SMTPSeparator====--")
                RaiseEvent Progress(13, "Sending the end tag...")
                ' A line holding a single "." ends DATA. The server's reply to it must start with
                ' 2 for the message to count as sent.
                SendData(vbCrLf & "." & vbCrLf)
                If Not Left(ReceiveData, 1) = "2" Then
                    RaiseEvent ErrorOccurred("Received error message after sent END tag.")
                    GoTo failed
                End If
                RaiseEvent Progress(14, "Finished!")
                ' The reply to QUIT is not read. Disconnect is still needed to close the streams.
                If Not _oneByOne Then SendData("QUIT" & vbCrLf)
            End With
        Catch ex As Exception
            ' Any exception restores the original body before returning False.
            RaiseEvent ErrorOccurred(ex.ToString)
            msg.Body = origBody
            Return False
        End Try
        ' Restoring the body leaves the caller's message free of cid rewriting, so it can be sent
        ' again.
        msg.Body = origBody
        Return True
failed:
        ' A one-by-one send that failed at a reply clears the transaction for the next message.
        If _loggedOn Then SendData("RSET" & vbCrLf) : ReceiveData()
        msg.Body = origBody
        Return False
    End Function
    ''' <summary>
    ''' Sends the message as SendMsg does but without QUIT, so several messages go over the one
    ''' connection opened by Connect. The first call after Connect reads the greeting and logs on,
    ''' so nothing may have been read before it (no TestLogon); later calls start at MAIL FROM.
    ''' </summary>
    Public Function SendMsgOnly(ByVal msg As TMailMessage) As Boolean
        ' The flag is set only for the duration of the call. SendMsg then skips QUIT and records
        ' the logon in _loggedOn, and the flag is cleared again once it returns.
        _oneByOne = True
        SendMsgOnly = SendMsg(msg)
        _oneByOne = False
    End Function
    ' The following method is invoked by the RemoteCertificateValidationDelegate.
    Private Shared Function ValidateServerCertificate(ByVal sender As Object, ByVal certificate As X509Certificates.X509Certificate, ByVal chain As X509Certificates.X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        ' Any policy error rejects the server, such as a name mismatch, an untrusted chain or no
        ' certificate. AuthenticateAsClient then throws, and each caller catches that.
        If sslPolicyErrors = SslPolicyErrors.None Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Text is sent as UTF-8 bytes. Errors are raised as ErrorOccurred and not thrown, so a failed
    ''' write only shows up at the caller's next reply check.
    ''' </summary>
    Private Sub SendData(ByVal data As String)
        Try
            If Not _sslStream Is Nothing Then
                If _sslStream.IsAuthenticated Then

                    _sslStream.Write(Encoding.UTF8.GetBytes(data))
                    _sslStream.Flush()
                    Return

                End If
            End If
            _tcp.Client.Send(Encoding.UTF8.GetBytes(data))

        Catch ex As Exception
            RaiseEvent ErrorOccurred(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Raw bytes follow the same routing: through the SSL stream once it is authenticated,
    ''' otherwise over the socket.
    ''' </summary>
    Private Sub SendData(ByVal data() As Byte)
        Try
            If Not _sslStream Is Nothing Then
                If _sslStream.IsAuthenticated Then

                    _sslStream.Write(data)
                    _sslStream.Flush()
                    Return

                End If
            End If
            _tcp.Client.Send(data)

        Catch ex As Exception
            RaiseEvent ErrorOccurred(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Reads until a whole reply has arrived and returns its full text. Callers decide by its first
    ''' character.
    ''' </summary>
    Private Function ReceiveData() As String

        ' The upper bound 1024 gives 1025 bytes. Callers only look at the first character.
        Dim buffer(1024) As Byte
        Dim ret As String = String.Empty
        Dim bytesRead As Integer
        Try
            ' A reply may come in several reads. It is whole once its last line ends with CRLF and
            ' has a space, not "-", after the code.
            Do
                If Not _sslStream Is Nothing AndAlso _sslStream.IsAuthenticated Then
                    bytesRead = _sslStream.Read(buffer, 0, 1024)
                Else
                    ' The socket Receive can fill all 1025 bytes. The TLS path reads at most
                    ' 1024.
                    bytesRead = _tcp.Client.Receive(buffer)
                End If
                ret &= Encoding.UTF8.GetString(buffer, 0, bytesRead)
            Loop Until bytesRead = 0 OrElse (ret.EndsWith(vbCrLf) AndAlso Mid(ret.TrimEnd.Split(CChar(vbLf)).Last, 4, 1) <> "-")
            Return ret

        Catch ex As Exception
            RaiseEvent ErrorOccurred(ex.ToString)
            ' An empty string makes every caller's first-character check fail, so a read error
            ' counts as a rejected reply.
            Return ""
        End Try

    End Function
End Class
