' Runs an endless polling loop that, once a minute, finds contacts' and employees' birthdays and
' festivals falling within a window of upcoming days, and adds a waiting row to queuelog for each
' one. Each pass first turns the window into yyyy-MM-dd dates and two SQL fragments, a quoted
' MM-dd list and a quoted string of weekday ordinals, which the three queries then reuse. Every
' queued row carries a typedate made of date, kind code and name, and each insert is guarded by
' ss.Count over queuelog rows with the same lower-cased typedate, so later passes do not queue the
' same event again. The settings aheadDays, weekend2Friday and festSM are read anew on every pass.
Imports System.Threading
Imports System.Data.SQLite
Imports GARNEREX
Imports TSSFL.Utility

Module Searcher

    ''' <summary>
    ''' Blocks its calling thread indefinitely: the While True loop has no exit, and each pass ends
    ''' with a one-minute sleep.
    ''' </summary>
    Public Sub Start()

        ' Errors are trapped only when startPath does not end in "Debug". Otherwise a failing
        ' statement is skipped and the loop keeps running. Err is cleared for each row, and a row
        ' with an error is not queued, so it is tried again on the next pass.
        If Not (startPath Like "*Debug") Then On Error Resume Next

        Dim sql As String = String.Empty
        ' contactList and empList hold recipients as "name <email>" entries separated by tabs,
        ' with a leading and trailing tab when built from a query; an empty string means no
        ' recipients.
        Dim contactList As String = String.Empty
        Dim festName As String = String.Empty
        Dim empList As String = String.Empty
        ' sIn becomes the body of an SQL IN(...) list of quoted MM-dd values; sDate becomes one
        ' quoted SQL string of weekday ordinals joined by !!.
        Dim sIn As String = String.Empty
        Dim sDate As String = String.Empty
        Dim sCtgWhere As String = String.Empty
        Dim sEmpWhere As String = String.Empty
        Dim dr As SQLiteDataReader
        Dim dr2 As SQLiteDataReader
        Dim sBday As String
        ' typeDate is both the typedate written to queuelog and the duplicate key: date, tab, kind
        ' code (BC, BE or F), tab, then the name.
        Dim typeDate As String = String.Empty

        While True

            Dim dates As Collection

            ' Rebuilt from Today on every pass, so the window moves forward after midnight with no
            ' other step.
            sIn = "'"
            sDate = "'"
            dates = New Collection

            ' The window is today plus aheadDays days, so aheadDays = 2 gives three dates.
            ' Collection is 1-based, hence dates(i + 1).
            For i = 0 To aheadDays
                ' The yyyy-MM-dd format makes Right(..., 5) the MM-dd part, which matches
                ' SUBSTR(birthday, 6) for birthdays stored the same way, since "yyyy-" fills
                ' positions 1 to 5.
                dates.Add(Format(Today().AddDays(i), "yyyy-MM-dd"))
                sIn &= Microsoft.VisualBasic.Right(dates(i + 1).ToString, 5) & "', '"
                sDate &= TDateTime.GetWeekdayOrdinal(Today().AddDays(i)) & "!!"
            Next

            ' Weekday with vbSunday as first day gives Friday the value vbFriday. With aheadDays =
            ' 0 the two extra dates are Saturday and Sunday; with aheadDays = 2 the window grows
            ' to today through today + 4, five dates in all.
            If Weekday(Today, vbSunday) = vbFriday Then
                If weekend2Friday Then
                    dates.Add(Format(Today().AddDays(1 + aheadDays), "yyyy-MM-dd"))
                    ' dates(dates.Count) is the date just added.
                    sIn &= Microsoft.VisualBasic.Right(dates(dates.Count).ToString, 5) & "', '"
                    sDate &= TDateTime.GetWeekdayOrdinal(Today().AddDays(1 + aheadDays)) & "!!"
                    dates.Add(Format(Today().AddDays(2 + aheadDays), "yyyy-MM-dd"))
                    sIn &= Microsoft.VisualBasic.Right(dates(dates.Count).ToString, 5) & "', '"
                    sDate &= TDateTime.GetWeekdayOrdinal(Today().AddDays(2 + aheadDays)) & "!!"
                End If
            End If
            ' Removes the comma, space and quote of the last "', '" separator but keeps its
            ' closing quote, so "'a', 'b', '" becomes "'a', 'b'".
            sIn = sIn.Substring(0, sIn.Length - 3)
            ' Drops the final !! and closes the quote, making sDate a single SQL string literal.
            sDate = sDate.Substring(0, sDate.Length - 2) & "'"

#Region "SELECT from CONTACTS"

            ' Column 3 is age in years to one decimal, e.g. 7305 days / 365.25 = 20.0. Columns 11
            ' to 13 supply the template, cc and bcc used in the insert.
            dr2 = ss.RetrieveSet("SELECT fullname, email, birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1), " & _
                                 "fname, mname, lname, nickname, title, gender, category, template, cc, bcc " & _
                                 "FROM contacts WHERE SUBSTR(birthday, 6) IN(" & sIn & ")")

            With dr2
                If .HasRows Then
                    While .Read
                        Err.Clear()
                        ' The birthday's MM-dd is compared with each window date, and the first
                        ' date that matches gives the date in typeDate.
                        sBday = Microsoft.VisualBasic.Right(.GetValue(2).ToString, 5)
                        For Each d As String In dates
                            If sBday = Microsoft.VisualBasic.Right(d, 5) Then
                                ' Single quotes are doubled here because typeDate is later placed
                                ' inside SQL literals without further escaping.
                                typeDate = d & vbTab & "BC" & vbTab & .GetValue(0).ToString.Replace("'", "''") & " <" & .GetValue(1).ToString.Replace("'", "''") & ">"
                                Exit For
                            End If
                        Next
                        ' Lower-casing both sides makes the duplicate check ignore case; a
                        ' birthday queued in an earlier pass, or earlier in this pass, is not
                        ' queued again.
                        If ss.Count("queuelog", "TOLOWER(typedate) = '" & typeDate.ToLower & "'") < 1 Then
                            ' sn is one above the current maximum, or 1 on an empty queuelog
                            ' because IFNULL turns the NULL maximum into 0. Each new row starts
                            ' with state 'W', an empty reason and times 0; a contact fills cto,
                            ' ccc and cbcc, and cobo and all e-columns stay empty.
                            sql = "INSERT INTO queuelog(sn, template, typedate, state, reason, times, " & _
                                                "cto, ccc, cbcc, cobo, eto, ecc, ebcc, eobo) " & _
                                                "SELECT " & ss.Retrieve1V("SELECT IFNULL(MAX(sn), 0) + 1 FROM queuelog") & ", " & _
                                                             "'" & .GetValue(11).ToString.Replace("'", "''") & "', " & _
                                                             "'" & typeDate & "', " & _
                                                             "'W', '', " & _
                                                             "0, " & _
                                                             "'" & vbTab & .GetValue(0).ToString.Replace("'", "''") & " <" & .GetValue(1).ToString.Replace("'", "''") & ">" & vbTab & "', " & _
                                                             "'" & .GetValue(12).ToString.Replace("'", "''") & "', " & _
                                                             "'" & .GetValue(13).ToString.Replace("'", "''") & "', " & _
                                                             "'', '', '', '', ''"
                            If Err.Number = 0 Then ss.Modify(sql)
                        End If
                    End While
                End If
            End With

            ' The reader is closed and cleared before dr2 is reused for the employees query.
            dr2.Close()
            dr2 = Nothing

#End Region

#Region "SELECT from EMPS"

            ' The inner join on a.dept = b.id drops employees whose dept has no enterstruc row.
            ' After gender the columns shift by one from the contacts query: 11 is template, 12
            ' cc, 13 bcc and 14 the department name.
            dr2 = ss.RetrieveSet("SELECT a.fullname, a.email, a.birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1), " & _
                                 "a.fname, a.mname, a.lname, a.nickname, a.title, a.gender, a.dept, a.template, a.cc, a.bcc, b.name " & _
                                 "FROM emps a, enterstruc b WHERE a.dept = b.id AND SUBSTR(a.birthday, 6) IN(" & sIn & ")")

            With dr2
                If .HasRows Then
                    While .Read
                        Err.Clear()
                        sBday = Microsoft.VisualBasic.Right(.GetValue(2).ToString, 5)
                        For Each d As String In dates
                            If sBday = Microsoft.VisualBasic.Right(d, 5) Then
                                typeDate = d & vbTab & "BE" & vbTab & .GetValue(0).ToString.Replace("'", "''") & " <" & .GetValue(1).ToString.Replace("'", "''") & ">"
                                Exit For
                            End If
                        Next
                        If ss.Count("queuelog", "TOLOWER(typedate) = '" & typeDate.ToLower & "'") < 1 Then
                            ' Same shape as the contact insert, but the recipient goes to eto, ecc
                            ' and ebcc while every c-column and eobo stay empty.
                            sql = "INSERT INTO queuelog(sn, template, typedate, state, reason, times, " & _
                                                "cto, ccc, cbcc, cobo, eto, ecc, ebcc, eobo) " & _
                                                "SELECT " & ss.Retrieve1V("SELECT IFNULL(MAX(sn), 0) + 1 FROM queuelog") & ", " & _
                                                             "'" & .GetValue(11).ToString.Replace("'", "''") & "', " & _
                                                             "'" & typeDate & "', " & _
                                                             "'W', '', " & _
                                                             "0, " & _
                                                             "'', '', '', '', " & _
                                                             "'" & vbTab & .GetValue(0).ToString.Replace("'", "''") & " <" & .GetValue(1).ToString.Replace("'", "''") & ">" & vbTab & "', " & _
                                                             "'" & .GetValue(12).ToString.Replace("'", "''") & "', " & _
                                                             "'" & .GetValue(13).ToString.Replace("'", "''") & "', " & _
                                                             "''"
                            If Err.Number = 0 Then ss.Modify(sql)
                        End If
                    End While
                End If
            End With

            dr2.Close()
            dr2 = Nothing

#End Region

            ' A festival qualifies by a fixeddate equal to one of the window's MM-dd values, or by
            ' a six-character variabledate found inside the sDate string of ordinals; IFNULL turns
            ' NULL dates into empty strings, which neither branch accepts.
            sql = "SELECT name, fixeddate, variabledate, template, rectype, contacts, employees, age, gender, category " & _
                "FROM festivals WHERE IFNULL(fixeddate, '') IN(" & sIn & ") OR (" & sDate & " LIKE '%' || IFNULL(variabledate, '') || '%' AND LENGTH(IFNULL(variabledate, '')) = 6)"

            dr = ss.RetrieveSet(sql)

            With dr
                If .HasRows Then
                    Do While .Read
                        Err.Clear()
                        festName = .GetValue(0).ToString
                        ' Names that begin and end with an underscore are passed through LangText
                        ' before use.
                        If festName Like "_*_" Then festName = LangText(festName)

                        ' A non-empty fixeddate takes priority; only festivals without one are
                        ' matched by weekday ordinal.
                        If .GetValue(1).ToString.Length > 0 Then

                            For Each d As String In dates
                                If .GetValue(1).ToString = Microsoft.VisualBasic.Right(d, 5) Then
                                    typeDate = d & vbTab & "F" & vbTab & festName.Replace("'", "''")
                                    Exit For
                                End If
                            Next

                        Else

                            For Each d As String In dates
                                ' CType turns the yyyy-MM-dd string back into a Date so its
                                ' ordinal can be matched against variabledate with Like.
                                If TDateTime.GetWeekdayOrdinal(CType(d, Date)) Like "*" & .GetValue(2).ToString & "*" Then
                                    typeDate = d & vbTab & "F" & vbTab & festName.Replace("'", "''")
                                    Exit For
                                End If
                            Next

                        End If

                        ' Column 7 is placed directly after the computed age, so it must carry its
                        ' own comparison operator and value. Gender value 2 makes "2 = 2" true and
                        ' admits every gender; category 'A' admits every contact, otherwise a
                        ' contact passes only when its category occurs inside column 9, so a NULL
                        ' category never passes.
                        sCtgWhere = " WHERE ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1) " & .GetValue(7).ToString & _
                                    " AND (gender = " & .GetValue(8).ToString & " OR 2 = " & .GetValue(8).ToString & ")" & _
                                    " AND ('A' = '" & .GetValue(9).ToString.Replace("'", "''") & "' OR '" & .GetValue(9).ToString.Replace("'", "''") & "' LIKE '%' || category || '%')"
                        ' Employees get the same age and gender filters but no category filter.
                        sEmpWhere = " AND ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1) " & .GetValue(7).ToString & _
                                    " AND (a.gender = " & .GetValue(8).ToString & " OR 2 = " & .GetValue(8).ToString & ")"
                        ' Column 4 chooses where recipients come from: A queries both tables, C
                        ' only contacts, E only employees, and D uses the lists stored on the
                        ' festival row.
                        Select Case .GetValue(4).ToString
                            Case "A" 'All contacts and employees
                                contactList = vbTab : empList = vbTab
                                sql = "SELECT fullname, email, birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1), " & _
                                    "fname, mname, lname, nickname, title, gender, category, template, cc, bcc " & _
                                    "FROM contacts" & sCtgWhere

                                dr2 = ss.RetrieveSet(sql)

                                With dr2
                                    If .HasRows Then
                                        While .Read
                                            ' Names and emails are appended unescaped; quotes are
                                            ' doubled only when the lists are written into the
                                            ' insert.
                                            contactList &= .GetValue(0).ToString & " <" & .GetValue(1).ToString & ">" & vbTab
                                        End While
                                    End If
                                End With

                                dr2.Close()
                                dr2 = Nothing

                                sql = "SELECT a.fullname, a.email, a.birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1), " & _
                                    "a.fname, a.mname, a.lname, a.nickname, a.title, a.gender, a.dept, a.template, a.cc, a.bcc, b.name " & _
                                    "FROM emps a, enterstruc b WHERE a.dept = b.id" & sEmpWhere

                                dr2 = ss.RetrieveSet(sql)

                                With dr2
                                    If .HasRows Then
                                        While .Read
                                            empList &= .GetValue(0).ToString & " <" & .GetValue(1).ToString & ">" & vbTab
                                        End While
                                    End If
                                End With

                                dr2.Close()
                                dr2 = Nothing

                                ' With no contacts found, the contact list is cleared, and so
                                ' is an employee list that found nobody.
                                If contactList = vbTab Then
                                    contactList = "" : If empList = vbTab Then empList = ""
                                End If

                            Case "C" 'Contacts only
                                contactList = vbTab : empList = ""
                                sql = "SELECT fullname, email, birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1), " & _
                                    "fname, mname, lname, nickname, title, gender, category, template, cc, bcc " & _
                                    "FROM contacts" & sCtgWhere

                                dr2 = ss.RetrieveSet(sql)

                                With dr2
                                    If .HasRows Then
                                        While .Read
                                            contactList &= .GetValue(0).ToString & " <" & .GetValue(1).ToString & ">" & vbTab
                                        End While
                                    End If
                                End With

                                dr2.Close()
                                dr2 = Nothing

                                If contactList = vbTab Then
                                    contactList = ""
                                End If

                            ' The contact list is emptied here because E sends only to employees.
                            Case "E" 'Employees only
                                contactList = "" : empList = vbTab
                                sql = "SELECT a.fullname, a.email, a.birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1), " & _
                                    "a.fname, a.mname, a.lname, a.nickname, a.title, a.gender, a.dept, a.template, a.cc, a.bcc, b.name " & _
                                    "FROM emps a, enterstruc b WHERE a.dept = b.id" & sEmpWhere

                                dr2 = ss.RetrieveSet(sql)

                                With dr2
                                    If .HasRows Then
                                        While .Read
                                            empList &= .GetValue(0).ToString & " <" & .GetValue(1).ToString & ">" & vbTab
                                        End While
                                    End If
                                End With

                                dr2.Close()
                                dr2 = Nothing

                                If empList = vbTab Then
                                    empList = ""
                                End If

                            ' Columns 5 and 6 are used exactly as stored, with no check for empty
                            ' lists.
                            Case "D" 'Lists stored with the festival
                                contactList = .GetValue(5).ToString
                                empList = .GetValue(6).ToString

                        End Select

                        ' The key holds the festival name but no recipients, so once a festival is
                        ' queued for a date, later changes to its recipient lists do not queue it
                        ' again.
                        If ss.Count("queuelog", "TOLOWER(typedate) = '" & typeDate.ToLower & "'") < 1 Then
                            ' festSM decides which columns get the lists: T fills cto and eto, B
                            ' fills cbcc and ebcc, O fills cobo and eobo; ccc and ecc stay empty,
                            ' and any other value leaves every recipient column empty. IIf returns
                            ' Object, hence ToString before Replace.
                            sql = "INSERT INTO queuelog(sn, template, typedate, state, reason, times, " & _
                                                "cto, ccc, cbcc, cobo, eto, ecc, ebcc, eobo) " & _
                                                "SELECT " & ss.Retrieve1V("SELECT IFNULL(MAX(sn), 0) + 1 FROM queuelog") & ", " & _
                                                             "'" & .GetValue(3).ToString.Replace("'", "''") & "', " & _
                                                             "'" & typeDate & "', " & _
                                                             "'W', '', " & _
                                                             "0, " & _
                                                             "'" & IIf(festSM = "T", contactList, "").ToString.Replace("'", "''") & "', " & _
                                                             "'', " & _
                                                             "'" & IIf(festSM = "B", contactList, "").ToString.Replace("'", "''") & "', " & _
                                                             "'" & IIf(festSM = "O", contactList, "").ToString.Replace("'", "''") & "', " & _
                                                             "'" & IIf(festSM = "T", empList, "").ToString.Replace("'", "''") & "', " & _
                                                             "'', " & _
                                                             "'" & IIf(festSM = "B", empList, "").ToString.Replace("'", "''") & "', " & _
                                                             "'" & IIf(festSM = "O", empList, "").ToString.Replace("'", "''") & "'"
                            If Err.Number = 0 Then ss.Modify(sql)
                        End If

                    Loop
                End If
            End With

            ' The festival reader is closed before the sleep, so no reader from this pass is held
            ' during the wait.
            dr.Close()
            dr = Nothing

            ' 60000 ms is one minute; rows added or changed in contacts, emps or festivals are
            ' picked up on the next pass.
            Thread.Sleep(60000)

        End While

    End Sub

End Module
