' Shared helpers for a mail-sending service: it loads settings into module-level variables, tests
' and picks working SMTP accounts and proxies from a local database, checks queued jobs, connects
' an SMTP client, parses recipient lists, fills placeholder macros in messages, and writes a log.
' SMTP accounts travel as a tab-separated string of 14 fields (server, port, protocol, auth flag,
' user, password, then display, receipt, sender and reply names and addresses), and proxies as 6
' fields (server, port, protocol, auth flag, user, password). A string returned by SelectProxy
' fits the proxy argument of SelectSMTP, TestSMTP and ConnectSMTP, and a string from SelectSMTP
' fits the settings argument of ConnectSMTP. ReadSettings has to run first, because the selectors
' and MacrosReplace read defProxy, defSMTP, defDF, mr and miss. Most routines run under On Error
' Resume Next, so a failing statement is skipped instead of raising to the caller.
Imports System.Net
Imports System.Net.Mail
Imports System.Text
Imports TSSFL.Utility
Imports Starksoft.Net.Proxy

Module SelfService
    '------------------------------------------
    ' Read Settings
    '------------------------------------------
    Public Sub ReadSettings()

        ' Outside a start path ending in "Debug", a failing statement is skipped, so a missing or
        ' non-numeric setting keeps its earlier value and loading goes on; under a Debug path the
        ' first bad setting raises to the caller.
        If Not startPath Like "*Debug" Then On Error Resume Next

        defSMTP = ov.GetAppSetting("DEFAULT_SMTP")
        defProxy = ov.GetAppSetting("DEFAULT_PROXY")
        defDF = ov.GetAppSetting("DATE_FORMAT")
        mr = ov.GetAppSetting("MALE_TITLE")
        ' The title settings hold either literal text or the keys "_mr_" and "_ms_"; only those
        ' exact keys are passed through LangText.
        If mr = "_mr_" Then mr = LangText(mr)
        miss = ov.GetAppSetting("FEMALE_TITLE")
        If miss = "_ms_" Then miss = LangText(miss)
        ' Each Y/N flag is True only for an exact uppercase "Y"; "y", "N" or an empty value all
        ' give False.
        sendFest = ov.GetAppSetting("SEND_FEST") = "Y"
        festSM = ov.GetAppSetting("FESTIVAL_SENDING_METHOD")
        ' CInt raises on text that is not a number, and that assignment is then skipped, so the
        ' variable keeps whatever it held before.
        recQty = CInt(ov.GetAppSetting("REC_QTY"))
        oboInterval = CInt(ov.GetAppSetting("OBO_INTERVAL"))
        useProxy = ov.GetAppSetting("USE_PROXY") = "Y"
        defBT = ov.GetAppSetting("DEFAULT_BIRTHDAY_TEMP")
        defFT = ov.GetAppSetting("DEFAULT_FEST_TEMP")
        ccMe = ov.GetAppSetting("CC_ME") = "Y"
        ccEmail = ov.GetAppSetting("CC_EMAIL")
        sendTime = ov.GetAppSetting("SEND_TIME")
        aheadDays = CInt(ov.GetAppSetting("AHEAD_DAYS"))
        weekend2Friday = ov.GetAppSetting("WEEKEND2FRIDAY") = "Y"
        tryTimes = CInt(ov.GetAppSetting("TRY_TIMES"))
        tryInterval = CInt(ov.GetAppSetting("TRY_INTERVAL"))

    End Sub

    '------------------------------------------
    ' Test SMTP
    '------------------------------------------
    Public Function TestSMTP(smtpSettings As String, Optional proxy As String = "") As Boolean
        On Error Resume Next
        Dim tss() As String
        Dim testOK As Boolean = False
        tss = Split(smtpSettings, vbTab)
        ' A string without exactly 14 fields fails before any SMTP object is created, so nothing
        ' needs disconnecting.
        If tss.Length <> 14 Then Return False
        Dim smtp As New SMTP
        ' The protocol codes N, S and T map to automatic, SSL and TLS; any other code leaves the
        ' object's default protocol in place.
        Select Case tss(2)
            Case "N"
                smtp.Protocol = SecureProtocol.[Auto]
            Case "S"
                smtp.Protocol = SecureProtocol.Ssl
            Case "T"
                smtp.Protocol = SecureProtocol.Tls
        End Select
        If proxy.Length > 0 Then
            tss = Split(proxy, vbTab)
            ' A proxy string without 6 fields jumps to the exit, which still disconnects and
            ' returns False.
            If tss.Length <> 6 Then GoTo exitTestSMTP
            smtp.ProxyHost = tss(0).Trim
            smtp.ProxyPort = CInt(tss(1))
            ' Only "s5" selects SOCKS5; every other protocol code is treated as HTTP.
            smtp.ProxyProtocol = IIf(tss(2) = "s5", ProxyType.Socks5, ProxyType.Http)
            If tss(3) = "Y" Then
                smtp.ProxyUser = tss(4)
                smtp.ProxyPasswd = tss(5)
            End If
        End If

        ' tss was overwritten by the proxy fields above, so the SMTP string is split again before
        ' its credentials and host are read.
        tss = Split(smtpSettings, vbTab)
        If tss(3) = "Y" Then
            smtp.SMTPUser = tss(4)
            smtp.SMTPPasswd = tss(5)
        End If

        ' A pass needs both a connection and a successful TestLogon; a connection alone does not
        ' count.
        If smtp.Connect(tss(0).Trim, CInt(tss(1))) Then
            If smtp.TestLogon Then testOK = True
        End If

exitTestSMTP:
        ' Every path that reaches this label disconnects, including the early exit for a malformed
        ' proxy.
        smtp.Disconnect()
        smtp = Nothing
        Return testOK
    End Function

    '------------------------------------------
    ' Test Proxy
    '------------------------------------------
    Public Function TestProxy(proxy As String) As Boolean
        On Error Resume Next
        Dim tss() As String
        tss = Split(proxy, vbTab)

        ' The proxy string must have exactly 6 fields, in the same layout that SelectProxy builds.
        If tss.Length <> 6 Then Return False
        Dim smtp As New SMTP
        Dim testOK As Boolean = False
        smtp.Protocol = SecureProtocol.[Auto]

        smtp.ProxyHost = tss(0).Trim
        smtp.ProxyPort = CInt(tss(1))
        smtp.ProxyProtocol = IIf(tss(2) = "s5", ProxyType.Socks5, ProxyType.Http)

        If tss(3) = "Y" Then
            smtp.ProxyUser = tss(4)
            smtp.ProxyPasswd = tss(5)
        End If

        ' The proxy is judged only by whether a connection to a fixed web host on port 80 can be
        ' opened through it; no SMTP logon is tried.
        If smtp.Connect("www.vendor-site.example", 80) Then testOK = True
        smtp.Disconnect()

        smtp = Nothing
        Return testOK
    End Function

    '------------------------------------------
    ' Select a Good Proxy
    '------------------------------------------
    Public Function SelectProxy() As String
        On Error Resume Next
        ' The result starts empty, so an empty proxy table, a run where no proxy passes, or a
        ' skipped error all return "".
        SelectProxy = String.Empty

        If ss.Count("proxies") < 1 Then Return ""

        ' The configured default is tried first; the other rows are tested only when it fails, in
        ' the order the query returns them.
        If SelfService.TestProxy(defProxy) Then
            Return defProxy
        Else
            Dim sql As String = String.Empty

            ' The query joins each row into the 6-field string TestProxy parses (x'09' is the tab
            ' byte), doubles quotes in defProxy so it fits inside the SQL literal, and leaves out
            ' the default that was already tested.
            sql = "SELECT server || x'09' || port || x'09' || protocol || x'09' || auth || x'09' || IFNULL(user, '') || x'09' || " & _
                  "IFNULL(passwd, '') AS col FROM proxies WHERE col <> '" & defProxy.Replace("'", "''") & "'"
            Dim dt As DataTable = ss.RetrieveSet(sql)

            ' The first row that passes TestProxy is returned; if none passes, the loop ends and
            ' the empty result stands.
            For Each r As DataRow In dt.Rows
                If SelfService.TestProxy(r(0).ToString) Then
                    Return r(0).ToString
                End If
            Next
        End If
    End Function

    '------------------------------------------
    ' Select a Good SMTP
    '------------------------------------------
    Public Function SelectSMTP(Optional proxy As String = "") As String
        On Error Resume Next
        ' An empty result means there are no accounts or none could connect and log on.
        SelectSMTP = String.Empty

        If ss.Count("smtps") < 1 Then Return ""

        ' The default account is found by its e-mail address, compared in lowercase, and built
        ' into the same 14-field string that TestSMTP and ConnectSMTP split.
        Dim defSMTPSettings As String = ss.Retrieve1V("SELECT server || x'09' || port || x'09' || protocol || x'09' || " & _
                                                     "auth || x'09' || IFNULL(user, '') || x'09' || IFNULL(passwd, '') || x'09' || " & _
                                                     "IFNULL(dname, '') || x'09' || email || x'09' || IFNULL(receiptname, '') || x'09' || " & _
                                                     "IFNULL(receiptemail, '') || x'09' || IFNULL(sendername, '') || x'09' || IFNULL(senderemail, '') || x'09' || " & _
                                                     "IFNULL(replyname, '') || x'09' || IFNULL(replyemail, '') FROM smtps WHERE TOLOWER(email) = '" & _
                                                     defSMTP.Replace("'", "''").ToLower & "'")
        ' The proxy is passed through unchanged, so every account is tested through the same
        ' proxy.
        If SelfService.TestSMTP(defSMTPSettings, proxy) Then
            Return defSMTPSettings
        Else
            Dim sql As String = "SELECT server || x'09' || port || x'09' || protocol || x'09' || auth || x'09' || " & _
                                                     "IFNULL(user, '') || x'09' || IFNULL(passwd, '') || x'09' || " & _
                                                     "IFNULL(dname, '') || x'09' || email || x'09' || IFNULL(receiptname, '') || x'09' || " & _
                                                     "IFNULL(receiptemail, '') || x'09' || IFNULL(sendername, '') || x'09' || IFNULL(senderemail, '') || x'09' || " & _
                                                     "IFNULL(replyname, '') || x'09' || IFNULL(replyemail, '') FROM smtps WHERE TOLOWER(email) <> '" & _
                                                     defSMTP.Replace("'", "''").ToLower & "'"
            Dim dt As DataTable = ss.RetrieveSet(sql)

            ' Accounts other than the default are tried in query order, and the first one that
            ' passes is returned.
            For Each r As DataRow In dt.Rows
                If SelfService.TestSMTP(r(0).ToString, proxy) Then
                    Return r(0).ToString
                End If
            Next
        End If
    End Function

    '------------------------------------------
    '  Check the sn
    '------------------------------------------
    Public Function QueueChecker(sn As String) As String
        On Error Resume Next
        ' An empty result means the job passed; otherwise it is the translated message for the
        ' first check that failed, in the order template, person or festival, then recipients.
        QueueChecker = String.Empty

        Dim tss() As String
        Dim field As String = String.Empty
        ' Val turns sn into a number before it is spliced into the SQL; text that is not numeric
        ' becomes 0.
        field = ss.Retrieve1V("SELECT template FROM queuelog WHERE sn = " & Val(sn))
        ' Template names accepted by the InStrings call skip the lookup; any other name must match
        ' a row in templates, compared in lowercase.
        If field.InStrings("BUILDIN_FEST_TEMP", "BUILDIN_BIRTHDAY_TEMP", "{DEFAULT}") Then
            'Do Nothing
        Else
            If ss.Count("templates", "TOLOWER(name) = '" & field.Replace("'", "''").ToLower & "'") < 1 Then
                QueueChecker = LangText("temp_no_exist")
                Exit Function
            End If
        End If

        field = ss.Retrieve1V("SELECT typedate FROM queuelog WHERE sn = " & Val(sn))
        ' typedate is tab-separated; a tab-wrapped "BC" marks a job for a contact and "BE" a job
        ' for an employee.
        If field Like "*" & vbTab & "BC" & vbTab & "*" Or field Like "*" & vbTab & "BE" & vbTab & "*" Then
            ' The offsets 14 here and 13 below both skip a 10-character first field plus a
            ' tab-wrapped code, two letters for BC/BE and one for F; the rest reads "Name
            ' <address>", split at " <", lowercased and quote-doubled for the SQL.
            tss = Split(field.Substring(14).Replace("'", "''").ToLower, " <")
            ' Removing the last character drops the closing ">" of the address.
            tss(1) = Left(tss(1), tss(1).Length - 1)
        End If
        ' A contact that exists jumps straight to the recipient check, so a contact or employee
        ' job never reaches the festival check.
        If field Like "*" & vbTab & "BC" & vbTab & "*" Then
            'chk contact
            If ss.Count("contacts", String.Format("TOLOWER(fullname) = '{0}' AND TOLOWER(email) = '{1}'", tss(0), tss(1))) < 1 Then
                QueueChecker = LangText("no_con")
                Exit Function
            Else
                GoTo chk_reci
            End If
        End If
        If field Like "*" & vbTab & "BE" & vbTab & "*" Then
            'chk employee
            If ss.Count("emps", String.Format("TOLOWER(fullname) = '{0}' AND TOLOWER(email) = '{1}'", tss(0), tss(1))) < 1 Then
                QueueChecker = LangText("no_emp")
                Exit Function
            Else
                GoTo chk_reci
            End If
        End If

        'chk fest
        Dim dt As DataTable = ss.RetrieveSet("SELECT name FROM festivals")
        Dim fExist As Boolean
        Dim fName As String = String.Empty
        For Each dr As DataRow In dt.Rows
            fName = dr(0).ToString
            ' In Like, "_" is a literal, so only names that begin and end with an underscore are
            ' translated before they are compared; other names are compared as stored, both in
            ' lowercase.
            If fName Like "_*_" Then 'e.g. _new_year_
                If LangText(fName).ToLower = field.Substring(13).ToLower Then
                    fExist = True
                    Exit For
                Else
                    Continue For
                End If
            Else
                If fName.ToLower = field.Substring(13).ToLower Then
                    fExist = True
                    Exit For
                End If
            End If
        Next

        ' fExist starts as False and only an exact name match in the loop sets it.
        If Not fExist Then ' fExist = False
            QueueChecker = LangText("no_fest")
            Exit Function
        End If

chk_reci:
        ' IFNULL turns each missing recipient column into an empty string, so the joined length is
        ' zero only when all eight columns are empty or null.
        If ss.Retrieve1V("SELECT IFNULL(cto, '') || IFNULL(ccc, '') || IFNULL(cbcc, '') || IFNULL(cobo, '') || " & _
                         "IFNULL(eto, '') || IFNULL(ecc, '') || IFNULL(ebcc, '') || IFNULL(eobo, '') FROM queuelog WHERE sn = " & Val(sn)).Length < 1 Then
            QueueChecker = LangText("no_reci")
        End If

    End Function

    '------------------------------------------
    ' Connect SMTP
    '------------------------------------------
    Public Function ConnectSMTP(ByRef smtpObj As SMTP, smtpSettings As String, Optional proxy As String = "") As Boolean
        ' The caller owns smtpObj and gets it back configured; on success it is left connected so
        ' it can be used further, while a failed attempt is disconnected.
        On Error Resume Next
        Dim tss() As String
        Dim testOK As Boolean = False
        tss = Split(smtpSettings, vbTab)
        ' Same 14-field rule as TestSMTP; a malformed string leaves smtpObj untouched.
        If tss.Length <> 14 Then Return False
        Select Case tss(2)
            Case "N"
                smtpObj.Protocol = SecureProtocol.[Auto]
            Case "S"
                smtpObj.Protocol = SecureProtocol.Ssl
            Case "T"
                smtpObj.Protocol = SecureProtocol.Tls
        End Select
        If proxy.Length > 0 Then
            tss = Split(proxy, vbTab)
            ' A malformed proxy string returns False with the protocol already set on smtpObj and
            ' nothing connected.
            If tss.Length <> 6 Then Return testOK
            smtpObj.ProxyHost = tss(0).Trim
            smtpObj.ProxyPort = CInt(tss(1))
            smtpObj.ProxyProtocol = IIf(tss(2) = "s5", ProxyType.Socks5, ProxyType.Http)
            If tss(3) = "Y" Then
                smtpObj.ProxyUser = tss(4)
                smtpObj.ProxyPasswd = tss(5)
            End If
        End If

        ' The proxy split above replaced tss, so the SMTP fields are split again.
        tss = Split(smtpSettings, vbTab)
        If tss(3) = "Y" Then
            smtpObj.SMTPUser = tss(4)
            smtpObj.SMTPPasswd = tss(5)
        End If

        ' Under Resume Next a failing condition (a port that is not a number) runs the Then branch.
        Err.Clear()
        ' Returning through the label skips the Disconnect, so the open connection stays with the
        ' caller.
        If smtpObj.Connect(tss(0).Trim, CInt(tss(1))) Then
            testOK = (Err.Number = 0)
            GoTo exitConnectSMTP
        Else
            smtpObj.Disconnect()
        End If

exitConnectSMTP:
        Return testOK
    End Function

    '------------------------------------------
    ' Get Recipients
    '------------------------------------------
    Public Function GetRecipients(recips As String) As MailAddressCollection
        ' Parses tab-separated "Name <address>" entries; an entry without both " <" and ">" is
        ' skipped, and one that MailAddress rejects is skipped by Resume Next, so empty input
        ' yields an empty collection.
        On Error Resume Next
        Dim recCol As New MailAddressCollection
        Dim tss() As String
        For Each mailAddr As String In recips.Split(vbTab)
            If mailAddr.Contains(" <") AndAlso mailAddr.Contains(">") Then
                tss = Split(mailAddr, " <")
                ' The last character is assumed to be ">" and is dropped, leaving the bare address
                ' for MailAddress.
                tss(1) = Left(tss(1), tss(1).Length - 1)
                recCol.Add(New MailAddress(tss(1), tss(0)))
            End If
        Next
        Return recCol
    End Function

    '------------------------------------------
    ' Macros Replace
    '------------------------------------------
    Public Sub MacrosReplace(sn As Integer, ByRef tmm As TMailMessage)
        ' No error handler here: a birthday that CDate cannot read or a non-numeric age raises to
        ' the caller.
        Dim sql As String = String.Empty
        Dim fname As String = String.Empty
        Dim lname As String = String.Empty
        Dim nname As String = String.Empty
        Dim ttitle As String = String.Empty
        Dim bdate As String = String.Empty
        Dim mftitle As String = String.Empty
        Dim age As Integer
        Dim q_date_type As String = String.Empty

        With tmm
            ' Personal macros are filled only for a single To address; with several recipients
            ' they stay in the text as written.
            If .To.Count = 1 Then
                ' The recipient is first matched, by name and address in lowercase, against emps
                ' joined to enterstruc on the department; without a match the contacts table is
                ' queried with the same columns in the same order.
                If ss.Count("emps", "TOLOWER(fullname) = '" & .[To](0).DisplayName.Replace("'", "''").ToLower & "' AND TOLOWER(email) = '" & .[To](0).Address.Replace("'", "''").ToLower & "'") > 0 Then
                    sql = "SELECT a.fullname, a.email, a.birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1), a.fname, a.mname, " & _
                          "a.lname, a.nickname, a.title, a.gender, a.dept, a.template, a.cc, " & _
                          "a.bcc, b.name FROM emps a, enterstruc b WHERE a.dept = b.id AND TOLOWER(a.fullname) = '" & .[To](0).DisplayName.Replace("'", "''").ToLower & "' AND TOLOWER(a.email) = '" & _
                          .[To](0).Address.Replace("'", "''").ToLower & "'"
                Else
                    sql = "SELECT fullname, email, birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1), fname, mname, " & _
                          "lname, nickname, title, gender, category, template, cc, " & _
                          "bcc FROM contacts WHERE TOLOWER(fullname) = '" & .[To](0).DisplayName.Replace("'", "''").ToLower & "' AND TOLOWER(email) = '" & _
                          .[To](0).Address.Replace("'", "''").ToLower & "'"
                End If
                ' Without a row, every personal macro is replaced with an empty string and the age
                ' becomes 0.
                Dim dt As DataTable = ss.RetrieveSet(sql)
                If dt.Rows.Count > 0 Then
                    fname = dt.Rows(0).Item(4).ToString
                    lname = dt.Rows(0).Item(6).ToString
                    nname = dt.Rows(0).Item(7).ToString
                    ttitle = dt.Rows(0).Item(8).ToString
                    bdate = Format(CDate(dt.Rows(0).Item(2).ToString), defDF)
                    ' The age column is years rounded to one place, and CInt rounds that again:
                    ' 29.6 becomes 30, and a value ending in .5 goes to the even number, so 29.5
                    ' and 30.5 both become 30.
                    age = CInt(dt.Rows(0).Item(3).ToString)
                    ' A gender of "1" picks the male title; any other value, empty included, picks
                    ' the female title.
                    mftitle = IIf(dt.Rows(0).Item(9).ToString = "1", mr, miss).ToString
                End If

                ' HTML bodies lose their CR/LF pairs before any replacement is made.
                If .IsBodyHtml Then
                    .Body = .Body.Replace(vbNewLine, "")
                End If

                ' Each macro is accepted in three spellings, title case, sentence case and a name
                ' translated by LangText, and each spelling is replaced in both body and subject.
                .Body = .Body.Replace("{First Name of the Recipient}", fname)
                .Subject = .Subject.Replace("{First Name of the Recipient}", fname)
                .Body = .Body.Replace("{Last Name of the Recipient}", lname)
                .Subject = .Subject.Replace("{Last Name of the Recipient}", lname)
                .Body = .Body.Replace("{Full Name of the Recipient}", .[To](0).DisplayName)
                .Subject = .Subject.Replace("{Full Name of the Recipient}", .[To](0).DisplayName)
                .Body = .Body.Replace("{Nickname of the Recipient}", nname)
                .Subject = .Subject.Replace("{Nickname of the Recipient}", nname)
                .Body = .Body.Replace("{Title of the Recipient}", ttitle)
                .Subject = .Subject.Replace("{Title of the Recipient}", ttitle)
                .Body = .Body.Replace("{Birthday of the Recipient}", bdate)
                .Subject = .Subject.Replace("{Birthday of the Recipient}", bdate)
                .Body = .Body.Replace("{Age of the Recipient}", age.ToString)
                .Subject = .Subject.Replace("{Age of the Recipient}", age.ToString)
                .Body = .Body.Replace("{Email Address of the Recipient}", .[To](0).Address)
                .Subject = .Subject.Replace("{Email Address of the Recipient}", .[To](0).Address)
                .Body = .Body.Replace("{Male/Female Title}", mftitle)
                .Subject = .Subject.Replace("{Male/Female Title}", mftitle)

                .Body = .Body.Replace("{First name of recipient}", fname)
                .Subject = .Subject.Replace("{First name of recipient}", fname)
                .Body = .Body.Replace("{Last name of recipient}", lname)
                .Subject = .Subject.Replace("{Last name of recipient}", lname)
                .Body = .Body.Replace("{Full name of recipient}", .[To](0).DisplayName)
                .Subject = .Subject.Replace("{Full name of recipient}", .[To](0).DisplayName)
                .Body = .Body.Replace("{Nickname of recipient}", nname)
                .Subject = .Subject.Replace("{Nickname of recipient}", nname)
                .Body = .Body.Replace("{Title of recipient}", ttitle)
                .Subject = .Subject.Replace("{Title of recipient}", ttitle)
                .Body = .Body.Replace("{Birthday of recipient}", bdate)
                .Subject = .Subject.Replace("{Birthday of recipient}", bdate)
                .Body = .Body.Replace("{Age of recipient}", age.ToString)
                .Subject = .Subject.Replace("{Age of recipient}", age.ToString)
                .Body = .Body.Replace("{eMail address of recipient}", .[To](0).Address)
                .Subject = .Subject.Replace("{eMail address of recipient}", .[To](0).Address)
                .Body = .Body.Replace("{Male/female title}", mftitle)
                .Subject = .Subject.Replace("{Male/female title}", mftitle)

                .Body = .Body.Replace("{" & LangText("_first_") & "}", fname)
                .Subject = .Subject.Replace("{" & LangText("_first_") & "}", fname)
                .Body = .Body.Replace("{" & LangText("_last_") & "}", lname)
                .Subject = .Subject.Replace("{" & LangText("_last_") & "}", lname)
                .Body = .Body.Replace("{" & LangText("_full_") & "}", .[To](0).DisplayName)
                .Subject = .Subject.Replace("{" & LangText("_full_") & "}", .[To](0).DisplayName)
                .Body = .Body.Replace("{" & LangText("_nick_") & "}", nname)
                .Subject = .Subject.Replace("{" & LangText("_nick_") & "}", nname)
                .Body = .Body.Replace("{" & LangText("_title_") & "}", ttitle)
                .Subject = .Subject.Replace("{" & LangText("_title_") & "}", ttitle)
                .Body = .Body.Replace("{" & LangText("_birth_") & "}", bdate)
                .Subject = .Subject.Replace("{" & LangText("_birth_") & "}", bdate)
                .Body = .Body.Replace("{" & LangText("_age_") & "}", age.ToString)
                .Subject = .Subject.Replace("{" & LangText("_age_") & "}", age.ToString)
                .Body = .Body.Replace("{" & LangText("_email_") & "}", .[To](0).Address)
                .Subject = .Subject.Replace("{" & LangText("_email_") & "}", .[To](0).Address)
                .Body = .Body.Replace("{" & LangText("_mftitle_") & "}", mftitle)
                .Subject = .Subject.Replace("{" & LangText("_mftitle_") & "}", mftitle)
            End If

            sql = "SELECT typedate FROM queuelog WHERE sn = " & sn
            q_date_type = ss.Retrieve1V(sql)
            ' A tab-wrapped "F" marks a festival job: field 0 is the date, formatted with defDF,
            ' and field 2 is the festival name.
            If q_date_type Like "*" & vbTab & "F" & vbTab & "*" Then
                .Body = .Body.Replace("{Festival Name}", Split(q_date_type, vbTab)(2))
                .Subject = .Subject.Replace("{Festival Name}", Split(q_date_type, vbTab)(2))
                .Body = .Body.Replace("{Festival Date}", Format(CDate(Split(q_date_type, vbTab)(0)), defDF))
                .Subject = .Subject.Replace("{Festival Date}", Format(CDate(Split(q_date_type, vbTab)(0)), defDF))

                .Body = .Body.Replace("{Festival name}", Split(q_date_type, vbTab)(2))
                .Subject = .Subject.Replace("{Festival name}", Split(q_date_type, vbTab)(2))
                .Body = .Body.Replace("{Festival date}", Format(CDate(Split(q_date_type, vbTab)(0)), defDF))
                .Subject = .Subject.Replace("{Festival date}", Format(CDate(Split(q_date_type, vbTab)(0)), defDF))

                .Body = .Body.Replace("{" & LangText("_fest_name_") & "}", Split(q_date_type, vbTab)(2))
                .Subject = .Subject.Replace("{" & LangText("_fest_name_") & "}", Split(q_date_type, vbTab)(2))
                .Body = .Body.Replace("{" & LangText("_fest_date_") & "}", Format(CDate(Split(q_date_type, vbTab)(0)), defDF))
                .Subject = .Subject.Replace("{" & LangText("_fest_date_") & "}", Format(CDate(Split(q_date_type, vbTab)(0)), defDF))
            End If

            ' NewNow reads the clock on each call, so when a second passes between these calls the
            ' date and time macros can differ by that second.
            .Body = .Body.Replace("{Long Date}", Format(NewNow, "D"))
            .Body = .Body.Replace("{Short Date}", Format(NewNow, "d"))
            .Body = .Body.Replace("{Long Time}", Format(NewNow, "T"))
            .Body = .Body.Replace("{Short Time}", Format(NewNow, "t"))

            .Body = .Body.Replace("{Long Date and Time}", Format(NewNow, "D") & " " & Format(NewNow, "T"))
            .Body = .Body.Replace("{Short Date and Time}", Format(NewNow, "d") & " " & Format(NewNow, "t"))
            .Subject = .Subject.Replace("{Long Date}", Format(NewNow, "D"))
            .Subject = .Subject.Replace("{Short Date}", Format(NewNow, "d"))
            .Subject = .Subject.Replace("{Long Time}", Format(NewNow, "T"))
            .Subject = .Subject.Replace("{Short Time}", Format(NewNow, "t"))
            .Subject = .Subject.Replace("{Long Date and Time}", Format(NewNow, "D") & " " & Format(NewNow, "T"))
            .Subject = .Subject.Replace("{Short Date and Time}", Format(NewNow, "d") & " " & Format(NewNow, "t"))

            .Body = .Body.Replace("{Long date}", Format(NewNow, "D"))
            .Body = .Body.Replace("{Short date}", Format(NewNow, "d"))
            .Body = .Body.Replace("{Long time}", Format(NewNow, "T"))
            .Body = .Body.Replace("{Short time}", Format(NewNow, "t"))

            .Body = .Body.Replace("{Long date time}", Format(NewNow, "D") & " " & Format(NewNow, "T"))
            .Body = .Body.Replace("{Short date time}", Format(NewNow, "d") & " " & Format(NewNow, "t"))
            .Subject = .Subject.Replace("{Long date}", Format(NewNow, "D"))
            .Subject = .Subject.Replace("{Short date}", Format(NewNow, "d"))
            .Subject = .Subject.Replace("{Long time}", Format(NewNow, "T"))
            .Subject = .Subject.Replace("{Short time}", Format(NewNow, "t"))
            .Subject = .Subject.Replace("{Long date time}", Format(NewNow, "D") & " " & Format(NewNow, "T"))
            .Subject = .Subject.Replace("{Short date time}", Format(NewNow, "d") & " " & Format(NewNow, "t"))

            .Body = .Body.Replace("{" & LangText("_long_") & "}", Format(NewNow, "D"))
            .Body = .Body.Replace("{" & LangText("_short_") & "}", Format(NewNow, "d"))
            .Body = .Body.Replace("{" & LangText("_longt_") & "}", Format(NewNow, "T"))
            .Body = .Body.Replace("{" & LangText("_shortt_") & "}", Format(NewNow, "t"))

            .Body = .Body.Replace("{" & LangText("_longdt_") & "}", Format(NewNow, "D") & " " & Format(NewNow, "T"))
            .Body = .Body.Replace("{" & LangText("_shortdt_") & "}", Format(NewNow, "d") & " " & Format(NewNow, "t"))
            .Subject = .Subject.Replace("{" & LangText("_long_") & "}", Format(NewNow, "D"))
            .Subject = .Subject.Replace("{" & LangText("_short_") & "}", Format(NewNow, "d"))
            .Subject = .Subject.Replace("{" & LangText("_longt_") & "}", Format(NewNow, "T"))
            .Subject = .Subject.Replace("{" & LangText("_shortt_") & "}", Format(NewNow, "t"))

            .Subject = .Subject.Replace("{" & LangText("_longdt_") & "}", Format(NewNow, "D") & " " & Format(NewNow, "T"))
            .Subject = .Subject.Replace("{" & LangText("_shortdt_") & "}", Format(NewNow, "d") & " " & Format(NewNow, "t"))

            '=============== End of Default Predefined Macros ==============
            Dim macrosDT As DataTable = ss.RetrieveSet("SELECT name, text, category, preset FROM macros WHERE preset = 'N'")
            For Each dr As DataRow In macrosDT.Rows
                q_date_type = dr.Item(0).ToString

                ' The "_my_first_" macro is also put in under the fixed English spellings, and
                ' then under its translated name below.
                If q_date_type = "_my_first_" Then
                    .Body = .Body.Replace("{My First Name}", dr.Item(1).ToString)
                    .Subject = .Subject.Replace("{My First Name}", dr.Item(1).ToString)
                    .Body = .Body.Replace("{My first name}", dr.Item(1).ToString)
                    .Subject = .Subject.Replace("{My first name}", dr.Item(1).ToString)
                End If

                ' Names wrapped in underscores are replaced under their LangText translation;
                ' every other name is used exactly as stored.
                If q_date_type Like "_*_" Then 'e.g. _photo_file_
                    q_date_type = LangText(q_date_type)
                End If

                .Body = .Body.Replace("{" & q_date_type & "}", dr.Item(1).ToString)
                .Subject = .Subject.Replace("{" & q_date_type & "}", dr.Item(1).ToString)
            Next

        End With

    End Sub

    '------------------------------------------
    ' Check Connection
    '------------------------------------------
    Public Function CheckConnection() As Boolean
        ' Connectivity is judged by downloading the text at the u_ver setting: a reply 3 to 9
        ' characters long counts as online, while any other length or any exception gives False.
        Dim wc As New WebClient
        Try
            Dim lastVer As String = wc.DownloadString(My.Settings.u_ver)
            If lastVer.Length > 2 AndAlso lastVer.Length < 10 Then
                CheckConnection = True
            Else
                CheckConnection = False
            End If
        Catch ex As Exception
            CheckConnection = False
        End Try

    End Function

    '------------------------------------------
    '  LangText()
    '------------------------------------------
    Public Function LangText(entry As String) As String
        ' The key is lowercased before the xeL lookup; a missing entry or a failed lookup returns
        ' the key unchanged, so "_mr_" with no translation stays "_mr_".
        On Error Resume Next
        If xeL(entry.ToLower) IsNot Nothing Then
            LangText = xeL(entry.ToLower).GetAttribute("text")
        Else
            LangText = entry
        End If
    End Function

    '-------------------------------------------------------
    'Write Log to the log file in the logs path
    '-------------------------------------------------------
    Public Sub WriteLog(s As String)
        ' Each call opens service.log under dataPath in append mode as UTF-8, writes one line and
        ' closes it; a write that fails is dropped without notice.
        On Error Resume Next
        Dim sw As New IO.StreamWriter(dataPath & "\service.log", True, Encoding.UTF8)
        sw.WriteLine(s)
        sw.Close()
    End Sub

    '-------------------------------------------------------------------------------------------
    ' Now in the properly format
    '-------------------------------------------------------------------------------------------
    Public Function NewNow() As Date
        ' Rebuilds today's date from "yyyy-MM-dd" text and adds the current hour, minute and
        ' second, so 14:05:09.730 comes back as 14:05:09 with the fraction of a second removed.
        On Error Resume Next
        Dim d As Date = CDate(Format(Now.Year, "0000") & "-" & Format(Now.Month, "00") & "-" & Format(Now.Day, "00"))
        Return (New Date(d.Year, d.Month, d.Day, Now.Hour, Now.Minute, Now.Second))
    End Function

End Module
