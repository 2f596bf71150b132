Imports System.Net.Mail
Imports GARNEREX.Net.Mail

Friend Module Emailer

    Private WithEvents _smtp As SMTP
    Private _curSN As Integer = 0

    Private _account As String = String.Empty

    Private _fields() As String

    ''' <summary>
    ''' Failures reported by the SMTP object go into the reason column of the current row. _curSN
    ''' stays 0 until the first row is read, so earlier errors are not recorded.
    ''' </summary>
    Private Sub SMTP_ErrorOccurred(desc As String) Handles _smtp.ErrorOccurred
        ' Unless the start path ends in "Debug", errors are ignored and execution moves on to the
        ' next statement.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        If _curSN > 0 Then
            Declarer.ss.Modify(String.Format("UPDATE queuelog SET reason = '{0}' WHERE sn = {1}", desc.Replace("'", "''"), _curSN))
        End If
    End Sub

    Public Sub Start()


        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        Dim fileList() As String
        Dim lstProxies As String = String.Empty
        Dim attachPath As String
        Dim sendTo As MailAddress
        Dim ccTo As MailAddress
        Dim bccTo As MailAddress
        Dim queueRows As DataTableReader, sqldr As DataTableReader
        Dim curAttach As String = String.Empty
        Dim template As String = String.Empty
        Dim content As String = String.Empty, subj As String = String.Empty
        Dim lastSent As String = String.Empty
        Dim tmpRec As MailAddress

        ' This loop never exits. Each pass ends with a one-minute wait at ComingNew, matching the
        ' minute resolution of sendTime.
        While True
            If Not Declarer.doneJobs Then GoTo ComingNew
            ' Comparing as text works only because "HH:mm" is zero-padded 24-hour time, so "09:05"
            ' sorts before "14:30". Declarer.sendTime must use the same format, and every pass
            ' after that minute proceeds until midnight.
            If Format(Now, "HH:mm") < Declarer.sendTime Then GoTo ComingNew
            '開始處理
            queueRows = Declarer.ss.RetrieveSet(String.Format("{0} WHERE state = 'W' OR (state = 'F' AND times < {1} AND senttime < '{2}')",
                                                        "SELECT sn, senttime, account, template, typedate, state, reason, times, cto, ccc, cbcc, cobo, eto, ecc, ebcc, eobo FROM queuelog",
                                                        Declarer.tryTimes + 1, Format(Now.AddMinutes(0 - Declarer.tryInterval), "yyyy-MM-dd HH:mm:ss"))).CreateDataReader()

            ' The query picks waiting rows ('W') and failed rows ('F') with times at most tryTimes
            ' whose last attempt is older than tryInterval minutes. With tryTimes 3 and
            ' tryInterval 30 at 10:00, a failed row with times 2 and senttime 09:20:00 is retried.
            ' senttime compares as "yyyy-MM-dd HH:mm:ss" text, which sorts like time.
            If Not queueRows.HasRows Then
                queueRows.Close()
                GoTo ComingNew
            End If

            ' The proxy list and the account are chosen once per pass and shared by every row in
            ' it.
            If Declarer.useProxy Then
                lstProxies = SelfService.SelectProxy()
                If lstProxies.Length < 1 Then
                    MsgBox(SelfService.LangText("unsent_no_proxy"), MsgBoxStyle.Exclamation)
                    queueRows.Close()
                    GoTo ComingNew
                End If
            Else
                lstProxies = ""
            End If

            _account = SelfService.SelectSMTP(lstProxies)
            If _account.Length < 1 Then
                MsgBox(SelfService.LangText("unsent_no_smtp"), MsgBoxStyle.Exclamation)
                queueRows.Close()
                GoTo ComingNew
            End If

            ' The tab-separated account fields are used as follows. Field 7 is the sending address
            ' and is logged as the account, and field 6 is the fallback display name. Fields
            ' 10/11, 12/13 and 8/9 are name/address pairs for From, Reply-To and the read receipt.
            _fields = Split(_account, vbTab)

            While queueRows.Read()
                _smtp = New SMTP()
                ' When connecting fails, the row keeps its state and times, so a later pass picks
                ' it up again.
                If Not SelfService.ConnectSMTP(_smtp, _account, lstProxies) Then
                    Continue While
                End If
                _curSN = CInt(queueRows.GetValue(0))
                curAttach = SelfService.QueueChecker(_curSN.ToString())
                ' A non-empty result from QueueChecker marks the row failed, records that text as
                ' the reason, and counts as an attempt.
                If curAttach.Length > 0 Then
                    Declarer.ss.Modify(String.Format("UPDATE queuelog SET senttime = '{0}', account = '{1}', state = 'F', times = times + 1, reason = '{2}' WHERE sn = {3}",
                                                     Format(Now, "yyyy-MM-dd HH:mm:ss"), _fields(7).Replace("'", "''"), curAttach.Replace("'", "''"), _curSN))
                    Continue While
                End If

                Dim outMail As New TMailMessage()

                With outMail
                    ' Each address below falls back to field 7 when its own field is empty, and
                    ' each name falls back to field 6.
                    .Sender = New MailAddress(_fields(7))
                    If _fields(11).Length > 0 Then
                        If _fields(10).Length > 0 Then
                            .From = New MailAddress(_fields(11), _fields(10))
                        ElseIf _fields(6).Length > 0 Then
                            .From = New MailAddress(_fields(11), _fields(6))
                        Else
                            .From = New MailAddress(_fields(11))
                        End If
                    Else
                        If _fields(10).Length > 0 Then
                            .From = New MailAddress(_fields(7), _fields(10))
                        ElseIf _fields(6).Length > 0 Then
                            .From = New MailAddress(_fields(7), _fields(6))
                        Else
                            .From = New MailAddress(_fields(7))
                        End If
                    End If
                    If _fields(13).Length > 0 Then
                        If _fields(12).Length > 0 Then
                            .ReplyTo = New MailAddress(_fields(13), _fields(12))
                        ElseIf _fields(6).Length > 0 Then
                            .ReplyTo = New MailAddress(_fields(13), _fields(6))
                        Else
                            .ReplyTo = New MailAddress(_fields(13))
                        End If
                    Else
                        If _fields(12).Length > 0 Then
                            .ReplyTo = New MailAddress(_fields(7), _fields(12))
                        ElseIf _fields(6).Length > 0 Then
                            .ReplyTo = New MailAddress(_fields(7), _fields(6))
                        Else
                            .ReplyTo = New MailAddress(_fields(7))
                        End If
                    End If

                    ' "{DEFAULT}" picks defFT for batch-mode rows (tab-delimited "F" in column 4)
                    ' and defBT otherwise.
                    If queueRows.GetValue(3).ToString() = "{DEFAULT}" Then
                        If queueRows.GetValue(4).ToString() Like "*" & vbTab & "F" & vbTab & "*" Then
                            template = Declarer.defFT
                        Else
                            template = Declarer.defBT
                        End If
                    Else
                        template = queueRows.GetValue(3).ToString()
                    End If


                    ' Template names match case-insensitively. Single quotes are doubled to keep
                    ' the literal valid.
                    sqldr = Declarer.ss.RetrieveSet("SELECT name, subject, attachs, type, priority, receipt, content FROM templates WHERE TOLOWER(name) = '" & template.Replace("'", "''").ToLower & "'").CreateDataReader()

                    If sqldr.HasRows Then
                        sqldr.Read()

                        .IsBodyHtml = (sqldr.GetValue(3).ToString() = "R")
                        ' H maps to 2, L to 4, and anything else to 3.
                        .Priority = CStr(IIf(sqldr.GetValue(4).ToString() = "H", 2, IIf(sqldr.GetValue(4).ToString() = "L", 4, 3)))
                        .Receipt = (sqldr.GetValue(5).ToString() = "Y")

                        If .Receipt Then
                            If _fields(9).Length > 0 Then
                                If _fields(8).Length > 0 Then
                                    .ReceiptReceiver = New MailAddress(_fields(9), _fields(8))
                                ElseIf _fields(6).Length > 0 Then
                                    .ReceiptReceiver = New MailAddress(_fields(9), _fields(6))
                                Else
                                    .ReceiptReceiver = New MailAddress(_fields(9))
                                End If
                            Else
                                If _fields(8).Length > 0 Then
                                    .ReceiptReceiver = New MailAddress(_fields(7), _fields(8))
                                ElseIf _fields(6).Length > 0 Then
                                    .ReceiptReceiver = New MailAddress(_fields(7), _fields(6))
                                Else
                                    .ReceiptReceiver = New MailAddress(_fields(7))
                                End If
                            End If
                        End If

                        If sqldr.GetValue(2).ToString.Length > 0 Then
                            ' Attachment paths are separated by "|". Paths that do not exist are
                            ' skipped without notice.
                            fileList = Split(sqldr.GetValue(2).ToString(), "|")
                            For Each attachPath In fileList
                                curAttach = attachPath
                                If FileIO.FileSystem.FileExists(curAttach) Then .Attachments.Add(New IO.FileInfo(curAttach))
                            Next
                        End If

                        .Subject = sqldr.GetValue(1).ToString()

                        .Body = CStr(IIf(Declarer.licenseType = "F", sqldr.GetValue(6).ToString() & vbCrLf & SelfService.LangText("self_ad") & "<br /><a href=""http://www.product-site.example/birthday-edition/"">" & SelfService.LangText("more_detail") & "</a>", sqldr.GetValue(6).ToString()))
                        .Body = sqldr.GetValue(6).ToString()
                        '底下這段是免費版的專屬廣告
                        If Declarer.licenseType = "F" Then
                            ' The free-license footer is added as HTML or as plain text to match
                            ' the body type.
                            If .IsBodyHtml Then
                                .Body = .Body & "<br /><br />" & SelfService.LangText("self_ad") & "<br /><a href=""http://www.product-site.example/birthday-edition/"">" & SelfService.LangText("more_detail") & "</a>"
                            Else
                                .Body = .Body & vbCrLf & vbCrLf & SelfService.LangText("self_ad") & vbCrLf & "http://www.product-site.example/birthday-edition/"
                            End If
                        End If

                        ' The body and subject are kept so the one-by-one loop can restore the
                        ' unreplaced text for each recipient.
                        content = .Body : subj = .Subject
                    End If

                    sqldr.Close()

                    ' Columns 11 and 15 hold one-by-one recipients. When either is non-empty, each
                    ' address gets its own message, and the To, CC and Bcc columns below are not
                    ' used for this row.
                    If queueRows.GetValue(11).ToString.Length + queueRows.GetValue(15).ToString.Length > 0 Then
                        'needs to outmail each one
                        Dim iSent As Integer = 0
                        lastSent = Format(Now, "yyyy-MM-dd HH:mm:ss")
                        For Each sendTo In SelfService.GetRecipients(queueRows.GetValue(11).ToString() & queueRows.GetValue(15).ToString())
                            .To.Clear()
                            .To.Add(sendTo)
                            ' Body and Subject are reset to the saved template text before each
                            ' macro pass, so replacements for one recipient do not carry into the next.
                            .Body = content : .Subject = subj
                            SelfService.MacrosReplace(_curSN, outMail)
                            If Declarer.ccMe Then
                                ' CC is cleared first so the copy-to-self address is not added
                                ' again for every recipient.
                                .CC.Clear()
                                .CC.Add(New MailAddress(Declarer.ccEmail, Declarer.ss.Retrieve1V("SELECT text FROM macros WHERE name = '_my_full_'")))
                            End If
                            If _smtp.SendMsgOnly(outMail) Then iSent += 1
                            ' oboInterval is in seconds, and the pause follows every send,
                            ' including the last.
                            System.Threading.Thread.Sleep(Declarer.oboInterval * 1000)
                        Next
                        ' One success among the recipients is enough to mark the row 'S'.
                        Declarer.ss.Modify("UPDATE queuelog SET senttime = '" & lastSent & "', account = '" & _fields(7).Replace("'", "''") & "', state = '" & CStr(IIf(iSent > 0, "S", "F")) & "', times = times + 1 WHERE sn = " & _curSN)
                        GoTo NextQueue
                    End If


                    For Each sendTo In SelfService.GetRecipients(queueRows.GetValue(8).ToString() & queueRows.GetValue(12).ToString())
                        .To.Add(sendTo)
                    Next

                    For Each ccTo In SelfService.GetRecipients(queueRows.GetValue(9).ToString() & queueRows.GetValue(13).ToString())
                        .CC.Add(ccTo)
                    Next

                    For Each bccTo In SelfService.GetRecipients(queueRows.GetValue(10).ToString() & queueRows.GetValue(14).ToString())
                        .Bcc.Add(bccTo)
                    Next

                    SelfService.MacrosReplace(_curSN, outMail)

                    '在此必須分辨是一般發信模式還是TSW轉郵件模式
                    If queueRows.GetValue(4).ToString() Like "*" & vbTab & "F" & vbTab & "*" Then
                        Dim newList As New MailAddressCollection
                        Dim iSent As Integer = 0
                        lastSent = Format(Now, "yyyy-MM-dd HH:mm:ss")
                        '將收件人、密件副本收件人分開處理
                        If .To.Count > Declarer.recQty Then
                            '納入 TO 的處理架構
                            For Each tmpRec In .To
                                newList.Add(tmpRec)
                            Next
                            .To.Clear()
                            For Each tmpRec In newList
                                .To.Add(tmpRec)
                                If .To.Count = Declarer.recQty Then
                                    If Declarer.ccMe Then
                                        .CC.Clear()
                                        .CC.Add(New MailAddress(Declarer.ccEmail, Declarer.ss.Retrieve1V("SELECT text FROM macros WHERE name = '_my_full_'")))
                                    End If
                                    If _smtp.SendMsg(outMail) Then iSent += 1
                                    _smtp.Disconnect()
                                    SelfService.ConnectSMTP(_smtp, _account, lstProxies)
                                    .To.Clear()
                                End If
                            Next
                            ' This sends the last partial chunk. It is empty when the count is an
                            ' exact multiple of recQty.
                            If .To.Count > 0 Then
                                If Declarer.ccMe Then
                                    .CC.Clear()
                                    .CC.Add(New MailAddress(Declarer.ccEmail, Declarer.ss.Retrieve1V("SELECT text FROM macros WHERE name = '_my_full_'")))
                                End If
                                If _smtp.SendMsg(outMail) Then iSent += 1
                            End If
                            ' The row is marked 'S' if any chunk went out, even when others
                            ' failed. senttime is the time the batch started.
                            Declarer.ss.Modify("UPDATE queuelog SET senttime = '" & lastSent & "', account = '" & _fields(7).Replace("'", "''") & "', state = '" & CStr(IIf(iSent > 0, "S", "F")) & "', times = times + 1 WHERE sn = " & _curSN)
                            GoTo NextQueue
                        ElseIf .Bcc.Count > Declarer.recQty Then
                            For Each tmpRec In .Bcc
                                newList.Add(tmpRec)
                            Next
                            .Bcc.Clear()
                            For Each tmpRec In newList
                                .Bcc.Add(tmpRec)
                                If .Bcc.Count = Declarer.recQty Then
                                    If Declarer.ccMe Then
                                        .CC.Clear()
                                        .CC.Add(New MailAddress(Declarer.ccEmail, Declarer.ss.Retrieve1V("SELECT text FROM macros WHERE name = '_my_full_'")))
                                    End If
                                    If _smtp.SendMsg(outMail) Then iSent += 1
                                    _smtp.Disconnect()
                                    SelfService.ConnectSMTP(_smtp, _account, lstProxies)
                                    .Bcc.Clear()
                                End If
                            Next
                            If .Bcc.Count > 0 Then
                                If Declarer.ccMe Then
                                    .CC.Clear()
                                    .CC.Add(New MailAddress(Declarer.ccEmail, Declarer.ss.Retrieve1V("SELECT text FROM macros WHERE name = '_my_full_'")))
                                End If
                                If _smtp.SendMsg(outMail) Then iSent += 1
                            End If
                            Declarer.ss.Modify("UPDATE queuelog SET senttime = '" & lastSent & "', account = '" & _fields(7).Replace("'", "''") & "', state = '" & CStr(IIf(iSent > 0, "S", "F")) & "', times = times + 1 WHERE sn = " & _curSN)
                            GoTo NextQueue
                        End If
                    End If

                    ' CC is not cleared here because in this path it holds only the row's own CC
                    ' addresses.
                    If Declarer.ccMe Then .CC.Add(New MailAddress(Declarer.ccEmail, Declarer.ss.Retrieve1V("SELECT text FROM macros WHERE name = '_my_full_'")))

                    If _smtp.SendMsg(outMail) Then
                        Declarer.ss.Modify("UPDATE queuelog SET senttime = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', account = '" & _fields(7).Replace("'", "''") & "', state = 'S', times = times + 1 WHERE sn = " & _curSN)
                    Else
                        Declarer.ss.Modify("UPDATE queuelog SET senttime = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', account = '" & _fields(7).Replace("'", "''") & "', state = 'F', times = times + 1 WHERE sn = " & _curSN)
                    End If

' The batch and one-by-one paths jump here, skipping the single send but still disconnecting.
NextQueue:
                End With

                _smtp.Disconnect()

            End While

            queueRows.Close()

ComingNew:
            Threading.Thread.Sleep(60000)

        End While

    End Sub

End Module
