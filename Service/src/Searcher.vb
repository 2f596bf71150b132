Imports TSSFL.Utility

Module Searcher
    Sub Start()
        On Error Resume Next
        Dim sql As String = String.Empty
        Dim contactList As String = String.Empty
        Dim empList As String = String.Empty
        Dim wherecond As String = String.Empty
        Dim wherecond2 As String = String.Empty
        Dim ds, ds2 As DataTable
        Dim md As String
        Dim sn As String = String.Empty
        Dim typeDate As String = String.Empty
        Dim wherebd As String = String.Empty
        Dim wherebd2 As String = String.Empty
        Dim dates As Collection
        Dim festName As String

        Do
            Call SelfService.ReadSettings()

            wherebd = "'"
            wherebd2 = "'"
            dates = New Collection
            For i As Integer = 0 To aheadDays
                dates.Add(Format(Today.AddDays(i), "yyyy-MM-dd"))
                wherebd += Right(dates.Item(i + 1).ToString, 5) + "', '"
                wherebd2 += TDateTime.GetWeekdayOrdinal(Today.AddDays(i)) + "!!"
            Next
            If Weekday(Today, FirstDayOfWeek.Sunday) = FirstDayOfWeek.Friday Then
                If weekend2Friday Then
                    dates.Add(Format(Today.AddDays(1 + aheadDays), "yyyy-MM-dd"))
                    wherebd += Right(dates.Item(dates.Count).ToString, 5) + "', '"
                    wherebd2 += TDateTime.GetWeekdayOrdinal(Today.AddDays(1 + aheadDays)) + "!!"
                    dates.Add(Format(Today.AddDays(2 + aheadDays), "yyyy-MM-dd"))
                    wherebd += Right(dates.Item(dates.Count).ToString, 5) + "', '"
                    wherebd2 += TDateTime.GetWeekdayOrdinal(Today.AddDays(2 + aheadDays)) + "!!"
                End If
            End If
            If wherebd.Contains("'02-28'") And Date.DaysInMonth(Today.Year, 2) = 28 Then
                wherebd += "02-29', '"
            End If
            wherebd = wherebd.Substring(0, wherebd.Length - 3)
            wherebd2 = wherebd2.Substring(0, wherebd2.Length - 2) + "'"

            ds = ss.RetrieveSet("SELECT fullname, email, birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1), fname, mname, lname, nickname, title, gender, category, template, cc, bcc FROM contacts WHERE SUBSTR(birthday, 6) IN(" + wherebd + ")")

            For Each dr As DataRow In ds.Rows
                md = Right(dr.Item(2).ToString, 5)
                If md = "02-29" And Date.DaysInMonth(Today.Year, 2) = 28 Then md = "02-28"
                For Each d As String In dates
                    If md = Right(d, 5) Then
                        typeDate = d + vbTab + "BC" + vbTab _
                        + dr.Item(0).ToString.Replace("'", "''") + " <" + dr.Item(1).ToString.Replace("'", "''") + ">"
                        Exit For
                    End If
                Next
                If ss.Count("queuelog", "TOLOWER(typedate) = '" + typeDate.ToLower + "'") < 1 Then
                    sn = ss.Retrieve1V("SELECT IFNULL(MAX(sn), 0) + 1 FROM queuelog")
                    sql = "INSERT INTO queuelog(sn, template, typedate, state, reason, times, cto, ccc, cbcc, cobo, eto, ecc, ebcc, eobo) " _
                    + "SELECT " + sn + ", " _
                    + "'" + dr.Item(11).ToString.Replace("'", "''") + "', " _
                    + "'" + typeDate + "', " _
                    + "'W', '', 0, " _
                    + "'" + vbTab + dr.Item(0).ToString.Replace("'", "''") + " <" + dr.Item(1).ToString.Replace("'", "''") + ">" + vbTab + "', " _
                    + "'" + dr.Item(12).ToString.Replace("'", "''") + "', " _
                    + "'" + dr.Item(13).ToString.Replace("'", "''") + "', " _
                    + "'', '', '', '', ''"
                    ss.Modify(sql)
                End If
            Next

            ds = ss.RetrieveSet("SELECT a.fullname, a.email, a.birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1), a.fname, a.mname, a.lname, a.nickname, a.title, a.gender, a.dept, a.template, a.cc, a.bcc, b.name FROM emps a, enterstruc b WHERE a.dept = b.id AND SUBSTR(a.birthday, 6) IN(" + wherebd + ")")

            For Each dr As DataRow In ds.Rows
                md = Right(dr.Item(2).ToString, 5)
                If md = "02-29" And Date.DaysInMonth(Today.Year, 2) = 28 Then md = "02-28"
                For Each d As String In dates
                    If md = Right(d, 5) Then
                        typeDate = d + vbTab + "BE" + vbTab _
                        + dr.Item(0).ToString.Replace("'", "''") + " <" + dr.Item(1).ToString.Replace("'", "''") + ">"
                        Exit For
                    End If
                Next
                If ss.Count("queuelog", "TOLOWER(typedate) = '" + typeDate.ToLower + "'") < 1 Then
                    sn = ss.Retrieve1V("SELECT IFNULL(MAX(sn), 0) + 1 FROM queuelog")
                    sql = "INSERT INTO queuelog(sn, template, typedate, state, reason, times, cto, ccc, cbcc, cobo, eto, ecc, ebcc, eobo) " _
                    + "SELECT " + sn + ", " _
                    + "'" + dr.Item(11).ToString.Replace("'", "''") + "', " _
                    + "'" + typeDate + "', " _
                    + "'W', '', 0, " _
                    + "'', '', '', '', " _
                    + "'" + vbTab + dr.Item(0).ToString.Replace("'", "''") + " <" + dr.Item(1).ToString.Replace("'", "''") + ">" + vbTab + "', " _
                    + "'" + dr.Item(12).ToString.Replace("'", "''") + "', " _
                    + "'" + dr.Item(13).ToString.Replace("'", "''") + "', " _
                    + "''"
                    ss.Modify(sql)
                End If
            Next

            If sendFest Then

                sql = "SELECT name, fixeddate, variabledate, template, rectype, contacts, employees, age, gender, category FROM festivals WHERE IFNULL(fixeddate, '') IN(" + wherebd + ") OR (" + wherebd2 + " LIKE '%' || IFNULL(variabledate, '') || '%' AND LENGTH(IFNULL(variabledate, '')) = 6)"

                ds2 = ss.RetrieveSet(sql)

                For Each dr As DataRow In ds2.Rows
                    Err.Clear()
                    festName = dr.Item(0).ToString
                    If festName Like "_*_" Then festName = SelfService.LangText(festName)

                    If dr.Item(1).ToString.Length > 0 Then
                        md = dr.Item(1).ToString
                        If md = "02-29" And Date.DaysInMonth(Today.Year, 2) = 28 Then md = "02-28"
                        For Each d As String In dates
                            If md = Right(d, 5) Then
                                typeDate = d & vbTab & "F" & vbTab & festName.Replace("'", "''")
                                Exit For
                            End If
                        Next
                    Else
                        For Each d As String In dates
                            If TDateTime.GetWeekdayOrdinal(CDate(d)) Like "*" & dr.Item(2).ToString & "*" Then
                                typeDate = d & vbTab & "F" & vbTab & festName.Replace("'", "''")
                                Exit For
                            End If
                        Next
                    End If

                    wherecond = " WHERE ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1) " + dr.Item(7).ToString + " AND (gender = " + dr.Item(8).ToString + " OR 2 = " + dr.Item(8).ToString + ") AND ('A' = '" + dr.Item(9).ToString.Replace("'", "''") + "' OR '" + dr.Item(9).ToString.Replace("'", "''") + "' LIKE '%' || category || '%')"
                    wherecond2 = " AND ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1) " + dr.Item(7).ToString + " AND (a.gender = " + dr.Item(8).ToString + " OR 2 = " + dr.Item(8).ToString + ")"

                    Select Case dr.Item(4).ToString
                        Case "A"
                            contactList = vbTab
                            empList = vbTab
                            sql = "SELECT fullname, email, birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1), fname, mname, lname, nickname, title, gender, category, template, cc, bcc FROM contacts" + wherecond
                            ds = ss.RetrieveSet(sql)
                            For Each dr2 As DataRow In ds.Rows
                                contactList += dr2.Item(0).ToString + " <" + dr2.Item(1).ToString + ">" + vbTab
                            Next

                            sql = "SELECT a.fullname, a.email, a.birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1), a.fname, a.mname, a.lname, a.nickname, a.title, a.gender, a.dept, a.template, a.cc, a.bcc, b.name FROM emps a, enterstruc b WHERE a.dept = b.id" + wherecond2
                            ds = ss.RetrieveSet(sql)
                            For Each dr2 As DataRow In ds.Rows
                                empList += dr2.Item(0).ToString + " <" + dr2.Item(1).ToString + ">" + vbTab
                            Next

                            If contactList = vbTab Then
                                contactList = ""
                            Else
                            End If
                            If empList = vbTab Then
                                empList = ""
                            Else
                            End If
                        Case "C"
                            contactList = vbTab
                            empList = ""

                            sql = "SELECT fullname, email, birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1), fname, mname, lname, nickname, title, gender, category, template, cc, bcc FROM contacts" + wherecond
                            ds = ss.RetrieveSet(sql)
                            For Each dr2 As DataRow In ds.Rows
                                contactList += dr2.Item(0).ToString + " <" + dr2.Item(1).ToString + ">" + vbTab
                            Next
                            If contactList = vbTab Then
                                contactList = ""
                            Else
                            End If
                        Case "E"
                            contactList = ""
                            empList = vbTab

                            sql = "SELECT a.fullname, a.email, a.birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1), a.fname, a.mname, a.lname, a.nickname, a.title, a.gender, a.dept, a.template, a.cc, a.bcc, b.name FROM emps a, enterstruc b WHERE a.dept = b.id" + wherecond2
                            ds = ss.RetrieveSet(sql)
                            For Each dr2 As DataRow In ds.Rows
                                empList += dr2.Item(0).ToString + " <" + dr2.Item(1).ToString + ">" + vbTab
                            Next

                            If empList = vbTab Then
                                empList = ""
                            Else
                            End If
                        Case "D"
                            contactList = dr.Item(5).ToString
                            empList = dr.Item(6).ToString
                        Case Else
                    End Select
                    ' A failed query leaves the previous query's rows in ds, so the festival is logged instead of queued.
                    If Err.Number <> 0 Then
                        ' Read before NewNow, whose own error handling clears Err.
                        Dim errDesc As String = Err.Description
                        SelfService.WriteLog(Format(SelfService.NewNow(), "D") & " " & Format(SelfService.NewNow(), "T") & " " & festName & vbCrLf & errDesc)
                    ElseIf ss.Count("queuelog", "TOLOWER(typedate) = '" + typeDate.ToLower + "'") < 1 Then
                        sn = ss.Retrieve1V("SELECT IFNULL(MAX(sn), 0) + 1 FROM queuelog")
                        sql = "INSERT INTO queuelog(sn, template, typedate, state, reason, times, cto, ccc, cbcc, cobo, eto, ecc, ebcc, eobo) " _
                                + "SELECT " + sn + ", " _
                                + "'" + dr.Item(3).ToString.Replace("'", "''") + "', " _
                                + "'" + typeDate + "', " _
                                + "'W', '', 0, " _
                                + "'" + IIf(festSM = "T", contactList, "").ToString.Replace("'", "''") + "', " _
                                + "'', " _
                                + "'" + IIf(festSM = "B", contactList, "").ToString.Replace("'", "''") + "', " _
                                + "'" + IIf(festSM = "O", contactList, "").ToString.Replace("'", "''") + "', " _
                                + "'" + IIf(festSM = "T", empList, "").ToString.Replace("'", "''") + "', " _
                                + "'', " _
                                + "'" + IIf(festSM = "B", empList, "").ToString.Replace("'", "''") + "', " _
                                + "'" + IIf(festSM = "O", empList, "").ToString.Replace("'", "''") + "'"
                        ss.Modify(sql)
                    End If
                Next
            End If
            doneJobs = True
            Threading.Thread.Sleep(60000)
        Loop
    End Sub

End Module
