''' <summary>SMTP as Desktop's Emailer uses it (Connect, TestLogon/SendMsg/SendMsgOnly, Disconnect), against SmtpListener.</summary>
Public Class SMTPTests
    Private Shared Function B64(text As String) As String
        Return Convert.ToBase64String(Encoding.UTF8.GetBytes(text))
    End Function

    Private Shared Function NewMessage(body As String) As TMailMessage
        Dim m As New TMailMessage()
        m.Sender = New MailAddress("me@test.example")
        m.From = New MailAddress("me@test.example", "Me")
        m.ReplyTo = New MailAddress("me@test.example")
        m.To.Add(New MailAddress("ann@test.example", "Ann"))
        m.Subject = "Happy birthday"
        m.Body = body
        Return m
    End Function

    ''' <summary>The Base64 blocks of a sent message (text and files, in order), decoded.</summary>
    Private Shared Function Blocks(data As String) As List(Of Byte())
        Return RegularExpressions.Regex.Matches(data, "\r\n\r\n([A-Za-z0-9+/=]+(\r\n[A-Za-z0-9+/=]+)*)\r\n").Cast(Of RegularExpressions.Match) _
            .Select(Function(m) Convert.FromBase64String(m.Groups(1).Value)).ToList
    End Function

    Private Shared Function Connected(server As SmtpListener, Optional errors As List(Of String) = Nothing) As SMTP
        Dim smtp As New SMTP()
        If errors IsNot Nothing Then AddHandler smtp.ErrorOccurred, Sub(d) errors.Add(d)
        Assert.True(smtp.Connect("127.0.0.1", server.Port))
        Return smtp
    End Function

    <Fact>
    Public Sub PlainMessageGoesToEveryAddress()
        Using server As New SmtpListener()
            Dim m = NewMessage("Many happy returns!")
            m.CC.Add(New MailAddress("bob@test.example"))
            m.Bcc.Add(New MailAddress("cy@test.example"))
            Dim smtp = Connected(server)
            Assert.True(smtp.SendMsg(m))
            smtp.Disconnect()

            Assert.Equal({"EHLO 127.0.0.1", "MAIL FROM: <me@test.example>", "RCPT TO: <ann@test.example>",
                          "RCPT TO: <bob@test.example>", "RCPT TO: <cy@test.example>", "DATA"}, server.Commands.Take(6))
            Dim data = Assert.Single(server.Messages)
            Assert.Contains("From: """ & "=?UTF-8?B?" & B64("Me") & "?="" <me@test.example>", data)
            Assert.Contains("To: ""=?UTF-8?B?" & B64("Ann") & "?="" <ann@test.example>", data)
            Assert.Contains("Cc: ""=?UTF-8?B?" & B64("bob") & "?="" <bob@test.example>", data)
            Assert.DoesNotContain("cy@test.example", data)
            Assert.Contains("Subject: =?UTF-8?B?" & B64("Happy birthday") & "?=", data)
            Assert.Matches("Date: (Sun|Mon|Tue|Wed|Thu|Fri|Sat), \d{1,2} (Jan|Feb|Mar|Apr|May|Jun|Jul|Aug|Sep|Oct|Nov|Dec) \d{4} \d\d:\d\d:\d\d [+-]\d{4}\r\n", data)
            Assert.Contains("Content-Type: text/plain; charset=""utf-8""", data)
            Assert.Contains(B64("Many happy returns!"), data)
            Assert.EndsWith("--====000TALMELIX.Net.Mail.SMTPSeparator====--" & vbCrLf, data)
        End Using
    End Sub

    <Fact>
    Public Sub HtmlImageGoesAsCidPart()
        Dim img = Path.GetTempFileName()
        Dim bytes As Byte() = {&H89, &H50, &H4E, &H47, 1, 2, 3, 255}
        File.WriteAllBytes(img, bytes)
        Try
            Using server As New SmtpListener()
                Dim m = NewMessage("<p>Hi</p><img src=""" & img & """ alt=""cake"">")
                m.IsBodyHtml = True
                Dim smtp = Connected(server)
                Assert.True(smtp.SendMsg(m))
                smtp.Disconnect()

                Dim data = Assert.Single(server.Messages)
                Assert.Contains("Content-Type: text/html; charset=""utf-8""", data)
                ' SendMsg drops the quotes around the src value, as it does for background=.
                Assert.Contains(B64("<p>Hi</p><img src=cid:TNMSINNERRESOURCES00 alt=""cake"">"), data)
                Assert.Contains("Content-ID: <TNMSINNERRESOURCES00>" & vbCrLf & vbCrLf & Convert.ToBase64String(bytes) & vbCrLf, data)
                Assert.Contains(img, m.Body)
            End Using
        Finally
            File.Delete(img)
        End Try
    End Sub

    <Fact>
    Public Sub HtmlWithNothingLocalGoesAsWritten()
        ' Web pictures stay links, and a sound tag without a quoted src is left alone.
        Dim body = "<body background=""https://pics.example/bg.jpg""><p>Hello Ann</p><img src=""https://pics.example/cake.png"">" &
                   "<bgsound src=sound.wav loop=1><p class=""end"">Bye</p></body>"
        Using server As New SmtpListener()
            Dim m = NewMessage(body)
            m.IsBodyHtml = True
            Dim smtp = Connected(server)
            Assert.True(smtp.SendMsg(m))
            smtp.Disconnect()

            Dim data = Assert.Single(server.Messages)
            Assert.Equal(body, Encoding.UTF8.GetString(Assert.Single(Blocks(data))))
        End Using
    End Sub

    <Fact>
    Public Sub LongBodyAndAttachmentGoInShortLines()
        Dim file = Path.GetTempFileName()
        Dim bytes = Enumerable.Range(0, 2000).Select(Function(i) CByte(i Mod 256)).ToArray
        IO.File.WriteAllBytes(file, bytes)
        Try
            Using server As New SmtpListener()
                Dim body = String.Concat(Enumerable.Repeat("Many happy returns! ", 50))
                Dim m = NewMessage(body)
                m.Attachments.Add(New FileInfo(file))
                Dim smtp = Connected(server)
                Assert.True(smtp.SendMsg(m))
                smtp.Disconnect()

                Dim data = Assert.Single(server.Messages)
                Assert.All(data.Split({vbCrLf}, StringSplitOptions.None), Sub(l) Assert.InRange(l.Length, 0, 998))
                Dim sent = Blocks(data)
                Assert.Equal(body, Encoding.UTF8.GetString(sent(0)))
                Assert.Equal(bytes, sent(1))
            End Using
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub RejectedRecipientFailsTheSend()
        Using server As New SmtpListener() With {.RejectAddress = "ann@test.example"}
            Dim errors As New List(Of String)
            Dim smtp = Connected(server, errors)
            Assert.False(smtp.SendMsg(NewMessage("Hi")))
            smtp.Disconnect()

            Assert.Equal("Received error message when sending RCPT TO (To) command.", Assert.Single(errors))
            Assert.Empty(server.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub TestLogonSendsAuthLogin()
        Using server As New SmtpListener()
            Dim smtp = Connected(server)
            smtp.SMTPUser = "user"
            smtp.SMTPPasswd = "pässword"
            Assert.True(smtp.TestLogon())
            smtp.Disconnect()

            Assert.Equal({"EHLO 127.0.0.1", "AUTH LOGIN", "dXNlcg==", B64("pässword")}, server.Commands)
        End Using
    End Sub

    <Fact>
    Public Sub TlsAsksForStartTlsWithoutAUser()
        ' The listener has no TLS and refuses STARTTLS, so nothing may go on in the clear.
        Using server As New SmtpListener()
            Dim errors As New List(Of String)
            Dim smtp = Connected(server, errors)
            smtp.Protocol = SecureProtocol.Tls
            Assert.False(smtp.SendMsg(NewMessage("Hi")))
            smtp.Disconnect()
            smtp = Connected(server)
            smtp.Protocol = SecureProtocol.Tls
            Assert.False(smtp.TestLogon())
            smtp.Disconnect()

            Assert.Equal("Received error message after sent STARTTLS command.", Assert.Single(errors))
            Assert.Equal({"EHLO 127.0.0.1", "STARTTLS", "EHLO 127.0.0.1", "STARTTLS"}, server.Commands)
            Assert.Empty(server.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SendMsgOnlySendsSeveralOverOneConnection()
        Using server As New SmtpListener() With {.RejectAddress = "bad@test.example"}
            Dim smtp = Connected(server)
            smtp.SMTPUser = "user"
            smtp.SMTPPasswd = "pass"
            Dim m = NewMessage("Hi")
            Assert.True(smtp.SendMsgOnly(m))
            m.To.Clear()
            m.To.Add(New MailAddress("bad@test.example"))
            Assert.False(smtp.SendMsgOnly(m))
            m.To.Clear()
            m.To.Add(New MailAddress("bob@test.example"))
            Assert.True(smtp.SendMsgOnly(m))
            smtp.Disconnect()

            Assert.Equal(1, server.Connections)
            Assert.Equal(2, server.Messages.Count)
            Dim ids = server.Messages.Select(Function(d) RegularExpressions.Regex.Match(d, "Message-ID: <.+>").Value).ToList
            Assert.NotEqual("", ids(0))
            Assert.NotEqual(ids(0), ids(1))
            Assert.Contains("<bob@test.example>", server.Messages(1))
            Assert.Equal({"EHLO 127.0.0.1", "AUTH LOGIN", "dXNlcg==", "cGFzcw==",
                          "MAIL FROM: <me@test.example>", "RCPT TO: <ann@test.example>", "DATA",
                          "MAIL FROM: <me@test.example>", "RCPT TO: <bad@test.example>", "RSET",
                          "MAIL FROM: <me@test.example>", "RCPT TO: <bob@test.example>", "DATA"},
                         server.Commands)
        End Using
    End Sub

    <Fact>
    Public Sub WeekdayOrdinalIsASixCharacterCode()
        ' 2026-05-10 is the second Sunday of May (Mother's Day), 2026-05-31 the fifth Sunday.
        Assert.Equal("05-2-1", TDateTime.GetWeekdayOrdinal(#5/10/2026#))
        Assert.Equal("05-5-1", TDateTime.GetWeekdayOrdinal(#5/31/2026#))
        Assert.Equal("12-1-7", TDateTime.GetWeekdayOrdinal(#12/5/2026#))
        Assert.Equal({"Sun", "Sat", "Jan", "Dec"}, {TDateTime.GetEnglishWeekdayName(1), TDateTime.GetEnglishWeekdayName(7),
                                                    TDateTime.GetEnglishMonthName(1), TDateTime.GetEnglishMonthName(12)})
    End Sub
End Class
