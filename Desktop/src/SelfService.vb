' Shared helpers for the desktop mail sender. They read and default application settings and keep
' macro, contact, employee, template, department, account and festival references consistent
' across tables after edits. They also test SMTP and proxy settings, check for a newer version,
' migrate older databases and rebuild language-dependent forms. Most routines build SQL text with
' single quotes doubled and pass it to ss, reading settings back through ov. Variables filled by
' ReadSettings (defSMTP, defBT, defFT) are used later by UpdateMacros and LoadTempNames, so
' ReadSettings has to run before them.
Imports System.IO
Imports System.Environment
Imports System.Net
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SQLite

Module SelfService

	''' <summary>
	''' Initialize default settings of the application.
	''' </summary>
	Public Sub InitSettings()
		' When the start path ends in "Debug", errors are raised normally. Anywhere else, each
		' failing statement is skipped and the routine goes on. The same guard opens most routines
		' below.
		If Not startPath Like "*Debug" Then On Error Resume Next
		' These are the defaults for a fresh settings store. Keys such as DEFAULT_SMTP,
		' DEFAULT_PROXY, DEFAULT_SIGN, CC_EMAIL and the default birthday and festival templates
		' are not set here, so ReadSettings gets whatever the store returns for them.
		ov.SetAppSetting("USE_PROXY", "N")
		ov.SetAppSetting("ADD_SIGN", "Y")
		ov.SetAppSetting("START_POS", "N")
		ov.SetAppSetting("DEFAULT_FONT", "Verdana")
		ov.SetAppSetting("DEFAULT_SIZE", "10")
		ov.SetAppSetting("MAIL_TYPE", "P")
		ov.SetAppSetting("SEND_FEST", "N")
		ov.SetAppSetting("OBO_INTERVAL", "0")
		ov.SetAppSetting("FESTIVAL_SENDING_METHOD", "B")
		ov.SetAppSetting("REC_QTY", "96")
		ov.SetAppSetting("DATE_FORMAT", "MMMM dd")
		' Titles are stored as the placeholders "_mr_" and "_ms_" rather than words. ReadSettings
		' and ReloadInterfacesWithLang replace them with the current language's text.
		ov.SetAppSetting("MALE_TITLE", "_mr_")
		ov.SetAppSetting("FEMALE_TITLE", "_ms_")
		ov.SetAppSetting("CC_ME", "N")
		ov.SetAppSetting("SEND_TIME", "00:00")
		ov.SetAppSetting("AHEAD_DAYS", "0")
		ov.SetAppSetting("WEEKEND2FRIDAY", "Y")
		ov.SetAppSetting("TRY_TIMES", "0")
		ov.SetAppSetting("TRY_INTERVAL", "60")
	End Sub

	''' <summary>
	''' Read in application settings into public variables.
	''' </summary>
	Public Sub ReadSettings()
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Copies each setting into the module-level variables the rest of the program reads. The
		' flags compare against "Y" exactly, so any other stored value, including "y" or a blank,
		' reads as False.
		defSMTP = ov.GetAppSetting("DEFAULT_SMTP")
		defProxy = ov.GetAppSetting("DEFAULT_PROXY")
		defDF = ov.GetAppSetting("DATE_FORMAT")
		defSign = ov.GetAppSetting("DEFAULT_SIGN")
		mr = ov.GetAppSetting("MALE_TITLE")
		' Only the untouched placeholder is translated, so a title the user typed is kept as
		' written.
		If mr = "_mr_" Then mr = LangText(mr)
		miss = ov.GetAppSetting("FEMALE_TITLE")
		If miss = "_ms_" Then miss = LangText(miss)
		defFont = ov.GetAppSetting("DEFAULT_FONT")
		defSize = ov.GetAppSetting("DEFAULT_SIZE")
		sendFest = ov.GetAppSetting("SEND_FEST") = "Y"
		festSM = ov.GetAppSetting("FESTIVAL_SENDING_METHOD")
		recQty = ov.GetAppSetting("REC_QTY")
		oboInterval = ov.GetAppSetting("OBO_INTERVAL")
		startPos = ov.GetAppSetting("START_POS")
		defMailType = ov.GetAppSetting("MAIL_TYPE")
		useProxy = ov.GetAppSetting("USE_PROXY") = "Y"
		addSign = ov.GetAppSetting("ADD_SIGN") = "Y"
		defBT = ov.GetAppSetting("DEFAULT_BIRTHDAY_TEMP")
		defFT = ov.GetAppSetting("DEFAULT_FEST_TEMP")
		ccMe = ov.GetAppSetting("CC_ME") = "Y"
		ccEmail = ov.GetAppSetting("CC_EMAIL")
		sendTime = ov.GetAppSetting("SEND_TIME")
		aheadDays = ov.GetAppSetting("AHEAD_DAYS")
		weekend2Friday = ov.GetAppSetting("WEEKEND2FRIDAY") = "Y"
		tryTimes = ov.GetAppSetting("TRY_TIMES")
		tryInterval = ov.GetAppSetting("TRY_INTERVAL")
	End Sub

	''' <summary>
	''' Update company-based special macros.
	''' </summary>
	Public Sub UpdateMacros()
		If Not startPath Like "*Debug" Then On Error Resume Next
		Dim s As String = String.Empty
		' The default account's display name and email come back as one value joined by the marker
		' "$%^$". That value is split into account(0), the name, and account(1), the email. Both
		' sides are lowercased, so the stored email's case does not matter.
		s = ss.Retrieve1V(String.Format("SELECT dname || '$%^$' || email FROM smtps WHERE TOLOWER(email) = '{0}'", defSMTP.Replace("'", "''").ToLower))
		Dim account() As String = Split(s, "$%^$")
		' Each of the four personal macros is filled only when it exists and its text is blank, so
		' text the user already entered is left alone.
		If ss.Count("macros", "'_my_first_' = name") > 0 Then
			s = ss.Retrieve1V("SELECT text FROM macros WHERE '_my_first_' = name")
			' Takes the first word of the display name: for "Ann Lee Wong" this gives "Ann".
			If s.Trim.Length < 1 Then ss.Modify(String.Format("UPDATE macros SET text = '{0}' WHERE '_my_first_' = name", Split(account(0), " ")(0).Replace("'", "''")))
		End If
		If ss.Count("macros", "'_my_last_' = name") > 0 Then
			s = ss.Retrieve1V("SELECT text FROM macros WHERE '_my_last_' = name")
			' Takes the last word of the display name: "Ann Lee Wong" gives "Wong". A one-word
			' name such as "Ann" gives "Ann" for both the first-name and last-name macros.
			If s.Trim.Length < 1 Then ss.Modify(String.Format("UPDATE macros SET text = '{0}' WHERE '_my_last_' = name", Split(account(0), " ")(Split(account(0), " ").Length - 1).Replace("'", "''")))
		End If
		If ss.Count("macros", "'_my_full_' = name") > 0 Then
			s = ss.Retrieve1V("SELECT text FROM macros WHERE '_my_full_' = name")
			If s.Trim.Length < 1 Then ss.Modify(String.Format("UPDATE macros SET text = '{0}' WHERE '_my_full_' = name", account(0).Replace("'", "''")))
		End If
		If ss.Count("macros", "'_my_email_' = name") > 0 Then
			s = ss.Retrieve1V("SELECT text FROM macros WHERE '_my_email_' = name")
			If s.Trim.Length < 1 Then ss.Modify(String.Format("UPDATE macros SET text = '{0}' WHERE '_my_email_' = name", account(1).Replace("'", "''")))
		End If
	End Sub

	''' <summary>
	''' Update company macro from my entermap module.
	''' </summary>
	''' <param name="newName">new company name</param>
	Public Sub UpdateCompMacro(newName As String)
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Unlike the personal macros in UpdateMacros, the company macro is overwritten whenever it
		' exists, whatever text it already holds.
		If ss.Count("macros", "'_comp_' = name") > 0 Then ss.Modify(String.Format("UPDATE macros SET text = '{0}' WHERE '_comp_' = name", newName.Replace("'", "''")))
	End Sub

	''' <summary>
	''' Load templates depending on certain type (B for group
	''' of birthday, F for group of festival, A for group all) into
	''' passed combobox.
	''' </summary>
	''' <param name="cb">given combobox</param>
	''' <param name="type">given type</param>
	''' <param name="search">true if this is for searching</param>
	Public Sub LoadTempNames(ByRef cb As ComboBox, type As String, Optional search As Boolean = False)
		If Not startPath Like "*Debug" Then On Error Resume Next
		Dim dT As DataTable, s As String = String.Empty
		With cb
			' Fixed entries come before the template rows: an "all" entry when searching, then the
			' default and built-in choices for birthday, festival or both.
			.Items.Clear()
			If search Then .Items.Add(LangText("all"))
			Select Case type
				Case "B"
					.Items.Add(LangText("dbt"))
					.Items.Add(LangText("bbt"))
				Case "F"
					.Items.Add(LangText("dft"))
					.Items.Add(LangText("bft"))
				Case "A"
					.Items.Add(LangText("dbt"))
					.Items.Add(LangText("dft"))
					.Items.Add(LangText("bbt"))
					.Items.Add(LangText("bft"))
			End Select
		End With
		Select Case type
			Case "A"
				' Rows whose names match the BUILDIN_%_TEMP pattern are left out of every list.
				s = "SELECT name FROM templates WHERE name NOT LIKE 'BUILDIN_%_TEMP'"
			Case "B"
				' The birthday list hides the template set as the default festival template, and
				' the festival list hides the default birthday template, compared without case.
				' Both depend on ReadSettings having loaded defFT and defBT.
				s = String.Format("SELECT name FROM templates WHERE name NOT LIKE 'BUILDIN_%_TEMP' AND TOLOWER(name) <> '{0}'", defFT.Replace("'", "''").ToLower)
			Case "F"
				s = String.Format("SELECT name FROM templates WHERE name NOT LIKE 'BUILDIN_%_TEMP' AND TOLOWER(name) <> '{0}'", defBT.Replace("'", "''").ToLower)
		End Select
		dT = ss.RetrieveSet(s)
		For Each r As DataRow In dT.Rows
			cb.Items.Add(r(0).ToString)
		Next
	End Sub

	''' <summary>
	''' Check latest version online.
	''' </summary>
	''' <param name="silent">choose silent check or not</param>
	Public Sub CheckLatestVer(Optional silent As Boolean = False)
		Dim lastVer As String = String.Empty
		Dim wc As New WebClient

		Try
			' A reply of 3 to 9 characters is taken as a version string. Anything shorter or
			' longer is reported as a connection problem.
			lastVer = wc.DownloadString(My.Settings.u_ver)
			If lastVer.Length > 2 AndAlso lastVer.Length < 10 Then
				' Any version text other than "14.0" counts as new, so this tests for a
				' difference, not for a higher number.
				If lastVer <> "14.0" Then
					' Confirming opens the updates page and the installer link, then exits. Silent
					' mode hides only the "no new version" and error messages, not this prompt.
					If MsgBox(LangText("new_ver_found"), vbQuestion + vbOKCancel + vbMsgBoxSetForeground) = vbOK Then
						OpenRes(My.Settings.u_updates)
						OpenRes(My.Settings.u_installer)
						Application.Exit()
					End If
				Else
					If Not silent Then MsgBox(LangText("no_new_ver"), vbInformation)
				End If
			Else
				If Not silent Then MsgBox(LangText("internet_err"), vbExclamation)
			End If
		Catch ex As Exception
			' A download failure is handled like a bad reply, and silent callers see nothing.
			If Not silent Then MsgBox(LangText("internet_err"), vbExclamation)
		End Try
	End Sub

	''' <summary>
	''' Load enterprise structures into its treenode.
	''' </summary>
	''' <param name="treeView">enterprise treenode interface</param>
	Public Sub LoadEnterStruc(ByRef treeView As TreeView)
		If Not startPath Like "*Debug" Then On Error Resume Next
		Dim n As TreeNode, dT As DataTable

		' Each node's Name is its id, and children are attached by looking parents up through
		' those keys. A parent id is reached through its leading 2, 4 and 6 character prefixes.
		' For example, a row with parent "0102" is added under
		' Nodes("0").Nodes("01").Nodes("0102").
		treeView.Nodes.Clear()
		Dim s As String = ss.Retrieve1V("SELECT name FROM enterstruc WHERE '0' = id")
		' The root's placeholder name is shown in the current language; a name the user set is
		' shown as stored.
		If s = "_my_com_" Then s = LangText("_my_com_")
		n = New TreeNode(s, 0, 0)
		n.Name = "0"
		n.ToolTipText = n.Text
		treeView.Nodes.Add(n)
		' Levels load from shallowest to deepest so that each parent node exists before its
		' children are attached.
		dT = ss.RetrieveSet("SELECT id, name, parent FROM enterstruc WHERE parent = '0'")
		For Each r As DataRow In dT.Rows
			n = New TreeNode(r(1).ToString, 1, 1)
			n.Name = r(0).ToString
			n.ToolTipText = n.Text
			treeView.Nodes("0").Nodes.Add(n)
		Next
		' In LIKE each underscore matches exactly one character, so '__' picks rows whose parent
		' id has two characters, '____' four, and so on. The one-character root id "0" is matched
		' only by the query above.
		dT = ss.RetrieveSet("SELECT id, name, parent FROM enterstruc WHERE parent LIKE '__'")
		For Each r As DataRow In dT.Rows
			n = New TreeNode(r(1).ToString, 1, 1)
			n.Name = r(0).ToString
			n.ToolTipText = n.Text
			treeView.Nodes("0").Nodes(r(2).ToString).Nodes.Add(n)
		Next
		dT = ss.RetrieveSet("SELECT id, name, parent FROM enterstruc WHERE parent LIKE '____'")
		For Each r As DataRow In dT.Rows
			n = New TreeNode(r(1).ToString, 1, 1)
			n.Name = r(0).ToString
			n.ToolTipText = n.Text
			' Left(parent, 2) recovers the top-level ancestor's key from a four-character parent
			' id; for example, parent "0102" is reached through "01".
			treeView.Nodes("0").Nodes(Left(r(2).ToString, 2)).Nodes(r(2).ToString).Nodes.Add(n)
		Next
		dT = ss.RetrieveSet("SELECT id, name, parent FROM enterstruc WHERE parent LIKE '______'")
		For Each r As DataRow In dT.Rows
			n = New TreeNode(r(1).ToString, 1, 1)
			n.Name = r(0).ToString
			n.ToolTipText = n.Text
			treeView.Nodes("0").Nodes(Left(r(2).ToString, 2)).Nodes(Left(r(2).ToString, 4)).Nodes(r(2).ToString).Nodes.Add(n)
		Next
		dT = ss.RetrieveSet("SELECT id, name, parent FROM enterstruc WHERE parent LIKE '________'")
		For Each r As DataRow In dT.Rows
			n = New TreeNode(r(1).ToString, 1, 1)
			n.Name = r(0).ToString
			n.ToolTipText = n.Text
			treeView.Nodes("0").Nodes(Left(r(2).ToString, 2)).Nodes(Left(r(2).ToString, 4)).Nodes(Left(r(2).ToString, 6)).Nodes(r(2).ToString).Nodes.Add(n)
		Next
		' Only the root is expanded; deeper levels stay collapsed.
		treeView.Nodes(0).Expand()
	End Sub

	''' <summary>
	''' Check version number for current version.
	''' </summary>
	Public Sub VersionControl()
		If Not startPath Like "*Debug" Then On Error Resume Next
		' just add max version for exprie licenses
		If licenseType.Length > 0 AndAlso Not canUpgrade Then
			' Applies only to licensed copies that may not upgrade. When this build's 14.0 is
			' above maxVer, for example "12.0", the user is told the upgrade right has lapsed.
			If CDec("14.0") > CDec(maxVer) Then
				Select Case MsgBox(LangText("upgrade_expired"), vbQuestion + vbYesNoCancel + vbMsgBoxSetForeground)
					Case vbYes : Purchase()
					' Yes opens the purchase page, and No opens the u_max_ver link with maxVer and
					' ".zip" appended. Cancel does neither, and in all three cases the program
					' then ends.
					Case vbNo : OpenRes(My.Settings.u_max_ver & maxVer & ".zip")
				End Select
				Application.Exit() : End
			End If
		End If
	End Sub

	''' <summary>
	''' Test smtp settings with given settings string.
	''' </summary>
	''' <param name="smtpSettings">smtp setting string</param>
	''' <param name="proxy">use proxy</param>
	''' <returns>successful or not</returns>
	Public Function TestSMTP(smtpSettings As String, Optional proxy As String = "") As Boolean
		If Not startPath Like "*Debug" Then On Error Resume Next
		' The SMTP string holds tab-separated fields: host, port, security letter, auth flag, user
		' and password at positions 0 to 5. Exactly 14 fields are required; any other count
		' returns False.
		Dim x() As String = Split(smtpSettings, vbTab), bPass As Boolean = False
		If x.Length <> 14 Then Return bPass
		Dim s As New SMTP
		' Only N, S and T set a protocol; any other letter leaves Protocol as the SMTP object had
		' it.
		Select Case x(2)
			Case "N" : s.Protocol = SecureProtocol.None
			Case "S" : s.Protocol = SecureProtocol.SSL
			Case "T" : s.Protocol = SecureProtocol.TLS
		End Select
		' The proxy string must split into exactly six tab fields: host, port, type ("s5" gives
		' SOCKS5, anything else HTTP), auth flag, user and password. Any other count returns False
		' without trying to connect.
		If proxy.Length > 0 Then
			x = Split(proxy, vbTab)
			If x.Length = 6 Then
				s.ProxyHost = x(0).Trim
				s.ProxyPort = x(1)
				s.ProxyProtocol = IIf(x(2) = "s5", Starksoft.Net.Proxy.ProxyType.Socks5, Starksoft.Net.Proxy.ProxyType.Http)
				If x(3) = "Y" Then
					s.ProxyUser = x(4)
					s.ProxyPasswd = x(5)
				End If
			Else
				Exit Function
			End If
		End If
		' x was reused for the proxy fields, so the SMTP string is split again before its
		' credential fields are read.
		x = Split(smtpSettings, vbTab)
		If x(3) = "Y" Then
			s.SMTPUser = x(4)
			s.SMTPPasswd = x(5)
		End If
		' A failed connect returns False at once, without calling Disconnect.
		If Not s.Connect(x(0).Trim, x(1)) Then
			Exit Function
		Else
			' Passing needs both a connection and a successful logon. The connection is closed after.
			If s.TestLogon Then bPass = True
			s.Disconnect()
		End If
		s = Nothing
		Return bPass
	End Function

	''' <summary>
	''' Test proxy settings with given settings string.
	''' </summary>
	''' <param name="proxy">proxy settings string</param>
	''' <returns>successful or not</returns>
	Public Function TestProxy(proxy As String) As Boolean
		If Not startPath Like "*Debug" Then On Error Resume Next
		Dim x() As String = Split(proxy, vbTab)
		If x.Length <> 6 Then Return False
		Dim s As New SMTP, bPass As Boolean = False
		' Connects without encryption through the proxy to a fixed web host on port 80. Reaching
		' it is the whole test; no login is tried.
		s.Protocol = SecureProtocol.None
		s.ProxyHost = x(0).Trim
		s.ProxyPort = x(1)
		s.ProxyProtocol = IIf(x(2) = "s5", Starksoft.Net.Proxy.ProxyType.Socks5, Starksoft.Net.Proxy.ProxyType.Http)
		If x(3) = "Y" Then
			s.ProxyUser = x(4)
			s.ProxyPasswd = x(5)
		End If
		If s.Connect("www.product-home.example", 80) Then bPass = True
		' Disconnect runs whether or not the connection succeeded.
		s.Disconnect()
		s = Nothing
		Return bPass
	End Function

	''' <summary>
	''' Update macro with id provided in other tables.
	''' </summary>
	''' <param name="type">M = Modify only, D = Delete</param>
	''' <param name="oldName">old macro name</param>
	''' <param name="newName">new macro name</param>
	Public Sub UpdateMacro(type As String, oldName As String, Optional newName As String = "")
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Macro references appear in text as the name in braces. "{old}" becomes "{new}" on
		' modify, or is removed when type is "D". Only signatures of type 'T' are touched.
		Dim s As String = "UPDATE signs " & _
		"SET content = REPLACE(content, '{" & oldName.Replace("'", "''") & "}', '" & IIf(type = "D", String.Empty, "{" & newName.Replace("'", "''") & "}").ToString & "') " & _
		"WHERE type = 'T'"
		ss.Modify(s)
		' Each call also strips CR LF pairs from templates of type 'R', whatever macro is passed.
		s = "UPDATE templates SET content = REPLACE(content, x'0D' || x'0A', '') WHERE type = 'R'"
		ss.Modify(s)
		' now we deal modification task with templates
		s = "UPDATE templates SET content = REPLACE(content, '{" & oldName.Replace("'", "''") & "}', '" & IIf(type = "D", String.Empty, "{" & newName.Replace("'", "''") & "}").ToString & "')"
		' In templates both body and subject are rewritten, across all template types.
		ss.Modify(s)
		s = "UPDATE templates SET subject = REPLACE(subject, '{" & oldName.Replace("'", "''") & "}', '" & IIf(type = "D", String.Empty, "{" & newName.Replace("'", "''") & "}").ToString & "')"
		ss.Modify(s)
	End Sub

	''' <summary>
	''' Update contacts with provided ids in other tables.
	''' To search files, just add surrounded with tab like "\tname <email>\t"
	''' </summary>
	''' <param name="type">M = modify only, D = delete</param>
	''' <param name="oldName">old contact name</param>
	''' <param name="oldEmail">old contact email</param>
	''' <param name="newName">new contact name</param>
	''' <param name="newEmail">new contact email</param>
	Public Sub UpdateContact(type As String, oldName As String, oldEmail As String, Optional newName As String = "", Optional newEmail As String = "")
		If Not startPath Like "*Debug" Then On Error Resume Next
		' List entries are stored as "name <email>" with a tab on each side. Matching the
		' tab-wrapped form keeps "Ann <a@x>" from matching inside "Joann <a@x>".
		Dim s1 As String = vbTab & oldName.Replace("'", "''") & " <" & oldEmail.Replace("'", "''") & ">" & vbTab
		' Quotes are doubled before going into the SQL literals. Entries match in the case the
		' lists hold them, as SelectPersons and the queue write them from the stored names.
		Dim s2 As String = vbTab & newName.Replace("'", "''") & " <" & newEmail.Replace("'", "''") & ">" & vbTab
		' first update from contacts by setting or deleting
		If type = "D" Then
			' On delete the entry becomes a single tab, which keeps one separator between its
			' neighbours: "\tA <a>\tB <b>\t" becomes "\tB <b>\t".
			ss.Modify(String.Format("UPDATE contacts SET cc = REPLACE(cc, '{0}', x'09')", s1))
			ss.Modify(String.Format("UPDATE contacts SET bcc = REPLACE(bcc, '{0}', x'09')", s1))
		Else
			ss.Modify(String.Format("UPDATE contacts SET cc = REPLACE(cc, '{0}', '{1}')", s1, s2))
			ss.Modify(String.Format("UPDATE contacts SET bcc = REPLACE(bcc, '{0}', '{1}')", s1, s2))
		End If
		' and update from festivals contacts by setting or deleting.
		If type = "D" Then
			ss.Modify(String.Format("UPDATE festivals SET contacts = REPLACE(contacts, '{0}', x'09')", s1))
		Else
			ss.Modify(String.Format("UPDATE festivals SET contacts = REPLACE(contacts, '{0}', '{1}')", s1, s2))
		End If
		' only modify queuelog records for support contact modified only.
		If type = "M" Then
			ss.Modify(String.Format("UPDATE queuelog SET cto = REPLACE(cto, '{0}', '{1}')", s1, s2))
			ss.Modify(String.Format("UPDATE queuelog SET ccc = REPLACE(ccc, '{0}', '{1}')", s1, s2))
			ss.Modify(String.Format("UPDATE queuelog SET cbcc = REPLACE(cbcc, '{0}', '{1}')", s1, s2))
			ss.Modify(String.Format("UPDATE queuelog SET cobo = REPLACE(cobo, '{0}', '{1}')", s1, s2))
			' In typedate the contact follows a tab, "BC" and a tab, and the pattern has no
			' trailing tab. For example, "\tBC\tAnn <a@x>" becomes "\tBC\tAnn Lee <a@x>".
			ss.Modify(String.Format("UPDATE queuelog SET typedate = REPLACE(typedate, x'09' || 'BC' || x'09' || '{0}', x'09' || 'BC' || x'09' || '{1}')", oldName.Replace("'", "''") & " <" & oldEmail.Replace("'", "''") & ">", newName.Replace("'", "''") & " <" & newEmail.Replace("'", "''") & ">"))
		End If
	End Sub

	''' <summary>
	''' Update employees with provided ids in other tables.
	''' To search emps, just add surrounded with tab like "\tname <email>\t"
	''' </summary>
	''' <param name="type">R = renamed (new name or email, which the queue log also takes), D = delete</param>
	''' <param name="oldName">old emp name</param>
	''' <param name="oldEmail">old emp email</param>
	''' <param name="newName">new emp name</param>
	''' <param name="newEmail">new emp email</param>
	Public Sub UpdateEmp(type As String, oldName As String, oldEmail As String, Optional newName As String = "", Optional newEmail As String = "")
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Uses the same tab-wrapped entry form as UpdateContact, here for the employee cc and bcc
		' lists and the festival employee lists.
		Dim s1 As String = vbTab & oldName.Replace("'", "''") & " <" & oldEmail.Replace("'", "''") & ">" & vbTab
		Dim s2 As String = vbTab & newName.Replace("'", "''") & " <" & newEmail.Replace("'", "''") & ">" & vbTab
		' first update from emps by setting or deleting
		If type = "D" Then
			ss.Modify(String.Format("UPDATE emps SET cc = REPLACE(cc, '{0}', x'09')", s1))
			ss.Modify(String.Format("UPDATE emps SET bcc = REPLACE(bcc, '{0}', x'09')", s1))
		Else
			ss.Modify(String.Format("UPDATE emps SET cc = REPLACE(cc, '{0}', '{1}')", s1, s2))
			ss.Modify(String.Format("UPDATE emps SET bcc = REPLACE(bcc, '{0}', '{1}')", s1, s2))
		End If
		' and update from festivals employees by setting or deleting.
		If type = "D" Then
			ss.Modify(String.Format("UPDATE festivals SET employees = REPLACE(employees, '{0}', x'09')", s1))
		Else
			ss.Modify(String.Format("UPDATE festivals SET employees = REPLACE(employees, '{0}', '{1}')", s1, s2))
		End If
		' only modify queuelog records for support employee modified only.
		If type = "R" Then
			ss.Modify(String.Format("UPDATE queuelog SET eto = REPLACE(eto, '{0}', '{1}')", s1, s2))
			ss.Modify(String.Format("UPDATE queuelog SET ecc = REPLACE(ecc, '{0}', '{1}')", s1, s2))
			ss.Modify(String.Format("UPDATE queuelog SET ebcc = REPLACE(ebcc, '{0}', '{1}')", s1, s2))
			ss.Modify(String.Format("UPDATE queuelog SET eobo = REPLACE(eobo, '{0}', '{1}')", s1, s2))
			ss.Modify(String.Format("UPDATE queuelog SET typedate = REPLACE(typedate, x'09' || 'BE' || x'09' || '{0}', x'09' || 'BE' || x'09' || '{1}')", oldName.Replace("'", "''") & " <" & oldEmail.Replace("'", "''") & ">", newName.Replace("'", "''") & " <" & newEmail.Replace("'", "''") & ">"))
		End If
	End Sub

	''' <summary>
	''' Retemp specified templates to newTempString in emps/contacts table.
	''' </summary>
	''' <param name="type">R = rename (the queue log too), D = set to {DEFAULT}</param>
	''' <param name="oldName">old template</param>
	''' <param name="newName">new template</param>
	Public Sub UpdateTemp(type As String, oldName As String, Optional newName As String = "")
		If Not startPath Like "*Debug" Then On Error Resume Next
		' One SET and WHERE tail serves all tables. The template column is matched without case
		' and set to "{DEFAULT}" on delete or to newName otherwise.
		Dim s As String = "SET template = '" & IIf(type = "D", "{DEFAULT}", newName.Replace("'", "''")).ToString & "' WHERE TOLOWER(template) = '" & oldName.Replace("'", "''").ToLower & "'"
		ss.Modify("UPDATE emps " & s)
		ss.Modify("UPDATE contacts " & s)
		ss.Modify("UPDATE festivals " & s)
		' Queue log rows change only on rename, so a deleted template's name stays in past queue
		' entries.
		If type = "R" Then
			ss.Modify("UPDATE queuelog " & s)
		End If
	End Sub

	''' <summary>
	''' Update dept string for deleted dept.
	''' </summary>
	Public Sub UpdateDept(deptID As String)
		If Not startPath Like "*Debug" Then On Error Resume Next
		Dim s As String = "UPDATE emps SET dept = "
		' Employees of a deleted department move to the id minus its last two characters. For
		' "0102", members of "0102" and anything starting with it move to "01". For a
		' two-character id such as "01", they move to the root "0".
		If deptID.Length = 2 Then
			s &= "'0' WHERE dept LIKE '" & deptID.Replace("'", "''") & "%'"
		Else
			s &= "'" & deptID.Substring(0, deptID.Length - 2).Replace("'", "''") & "' WHERE dept LIKE '" & deptID.Replace("'", "''") & "%'"
		End If
		ss.Modify(s)
	End Sub

	''' <summary>
	''' Update queue log for new smtp.
	''' </summary>
	''' <param name="oldEmail">old email</param>
	''' <param name="newEmail">new email</param>
	Public Sub UpdateSMTP(oldEmail As String, newEmail As String)
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Queue entries sent from the old account address are moved to the new one, matching
		' without case.
		ss.Modify("UPDATE queuelog SET account = '" & newEmail.Replace("'", "''") & "' WHERE TOLOWER(account) = '" & oldEmail.Replace("'", "''").ToLower & "'")
	End Sub

	''' <summary>
	''' Update queue log for renamed festivals.
	''' </summary>
	''' <param name="oldName">old fest name</param>
	''' <param name="newName">new fest name</param>
	Public Sub UpdateFest(oldName As String, newName As String)
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Festival entries in typedate are marked by a tab, "F" and a tab before the name.
		ss.Modify("UPDATE queuelog SET typedate = REPLACE(typedate, x'09' || 'F' || x'09' || '" & oldName.Replace("'", "''") & "', x'09' || 'F' || x'09' || '" & newName.Replace("'", "''") & "')")
	End Sub

	''' <summary>
	''' Get license text for license type.
	''' </summary>
	''' <param name="licenseType">given license type</param>
	''' <param name="mainForm">indicate whether in main form or not</param>
	''' <returns>corresponding license text</returns>
	Public Function GetLicenseText(licenseType As String, Optional mainForm As Boolean = False) As String
		If Not startPath Like "*Debug" Then On Error Resume Next
		Dim s As String = String.Empty
		' Codes not listed, including an empty one, get the free text. "F" shows a different text
		' on the main form.
		Select Case licenseType
			Case "F" : If mainForm Then Return LangText("free_buy") Else Return LangText("free6")
			Case "P1" : Return LangText("p1")
			Case "P2" : Return LangText("p2")
			Case "P5" : Return LangText("p5")
			Case "C07" : Return LangText("c07")
			Case "C1" : Return LangText("c1")
			Case "C2" : Return LangText("c2")
			Case "C5" : Return LangText("c5")
			Case "C7" : Return LangText("c7")
			Case "C10" : Return LangText("c10")
			Case "CU" : Return LangText("cu")
			Case "E01" : Return LangText("e01")
			Case "E02" : Return LangText("e02")
			Case "E05" : Return LangText("e05")
			Case "E07" : Return LangText("e07")
			Case "E1" : Return LangText("e1")
			Case "E2" : Return LangText("e2")
			Case "E5" : Return LangText("e5")
			Case "E7" : Return LangText("e7")
			Case "E10" : Return LangText("e10")
			Case "EU" : Return LangText("eu")
			Case Else : Return LangText("free6")
		End Select
	End Function

	''' <summary>
	''' Load macros as menu list.
	''' </summary>
	''' <param name="inter">given interface</param>
	Public Sub LoadMacrosMenu(inter As String)
		If Not startPath Like "*Debug" Then On Error Resume Next
		Dim s As String, dT As DataTable
		' Only the submenus' items are cleared, not the menus themselves. Clearing checks inter
		' for "Opt" while filling below checks for "Main", so those are the two values that clear
		' and fill the same form.
		If inter = "Opt" Then
			For Each i1 As ToolStripMenuItem In Options.cmsMacros.Items
				i1.DropDownItems.Clear()
			Next
		Else
			For Each i1 As ToolStripMenuItem In TempsManager.tsmiMacro.DropDownItems
				i1.DropDownItems.Clear()
			Next
		End If
		s = String.Empty
		dT = ss.RetrieveSet("SELECT name, text, category, preset FROM macros")
		For Each r As DataRow In dT.Rows
			' A macro with blank text is hidden only when its preset column is "N"; preset macros
			' stay listed even when blank.
			If r(1).ToString.Trim.Length < 1 Then
				If r(3).ToString = "N" Then Continue For
			End If
			s = r(0).ToString
			' Names shaped like _name_ are treated as keys and translated through LangText.
			If s Like "_*_" Then s = LangText(s)
			' The category letter chooses the submenu; rows with any other letter are not shown.
			Select Case r(2).ToString
				Case "R"
					If inter = "Main" Then
						TempsManager.tsmiRec.DropDownItems.Add(s)
					Else
						Options.tsmiRec.DropDownItems.Add(s)
					End If
				Case "F"
					If inter = "Main" Then
						TempsManager.tsmiFest.DropDownItems.Add(s)
					Else
						Options.tsmiFest.DropDownItems.Add(s)
					End If
				Case "S"
					If inter = "Main" Then
						TempsManager.tsmiSend.DropDownItems.Add(s)
					Else
						Options.tsmiSend.DropDownItems.Add(s)
					End If
				Case "M"
					If inter = "Main" Then
						TempsManager.tsmiMy.DropDownItems.Add(s)
					Else
						Options.tsmiMy.DropDownItems.Add(s)
					End If
				Case "O"
					If inter = "Main" Then
						TempsManager.tsmiOth.DropDownItems.Add(s)
					Else
						Options.tsmiOth.DropDownItems.Add(s)
					End If
			End Select
		Next
		' Each submenu is made visible only if it received at least one macro.
		If inter = "Main" Then
			TempsManager.tsmiRec.Visible = TempsManager.tsmiRec.DropDownItems.Count > 0
			TempsManager.tsmiFest.Visible = TempsManager.tsmiFest.DropDownItems.Count > 0
			TempsManager.tsmiSend.Visible = TempsManager.tsmiSend.DropDownItems.Count > 0
			TempsManager.tsmiMy.Visible = TempsManager.tsmiMy.DropDownItems.Count > 0
			TempsManager.tsmiOth.Visible = TempsManager.tsmiOth.DropDownItems.Count > 0
		Else
			Options.tsmiRec.Visible = Options.tsmiRec.DropDownItems.Count > 0
			Options.tsmiFest.Visible = Options.tsmiFest.DropDownItems.Count > 0
			Options.tsmiSend.Visible = Options.tsmiSend.DropDownItems.Count > 0
			Options.tsmiMy.Visible = Options.tsmiMy.DropDownItems.Count > 0
			Options.tsmiOth.Visible = Options.tsmiOth.DropDownItems.Count > 0
		End If
	End Sub

	''' <summary>
	''' Check network status whether if I can download something online.
	''' </summary>
	''' <returns>good or not</returns>
	Public Function CheckConnection() As Boolean
		Dim lastVer As String = String.Empty
		Dim wc As New WebClient

		Try
			lastVer = wc.DownloadString(My.Settings.u_ver)
			' Uses the same version link and 3-to-9-character rule as CheckLatestVer, so a reply
			' outside that range counts as no connection.
			If lastVer.Length > 2 AndAlso lastVer.Length < 10 Then Return True Else Return False
		Catch ex As Exception
			Return False
		End Try
	End Function

	''' <summary>
	''' If this is my first time, upgrade settings from previous version.
	''' </summary>
	Public Sub UpgradeSettings()
		If Not startPath Like "*Debug" Then On Error Resume Next
		If Not My.Settings.upgraded Then
			' The language is saved before Upgrade copies the previous version's settings over the
			' current ones, and restored if the copied value is blank. The upgraded flag makes
			' this run only once.
			Dim s As String = My.Settings.lang
			My.Settings.Upgrade()
			My.Settings.upgraded = True
			If My.Settings.lang.Trim.Length < 1 Then My.Settings.lang = s
			My.Settings.Save()
		End If
	End Sub

	''' <summary>
	''' Fetch out interface string for given entry and given scheme.
	''' </summary>
	''' <param name="entry">given text</param>
	''' <returns>fetched string</returns>
	Public Function LangText(entry As String) As String
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Looks up the child keyed by the lowercased entry and returns its "text" attribute. An
		' unknown entry comes back unchanged, so callers may pass literal text as well as keys.
		If xeL.Item(entry.ToLower) Is Nothing Then Return entry Else _
		Return xeL.Item(entry.ToLower).GetAttribute("text")
	End Function

	''' <summary>
	''' Upgrade database from my other application.
	''' </summary>
	Public Sub UpgradeDb()
		If Not startPath Like "*Debug" Then On Error Resume Next
		' The import source is an older edition's database file under the roaming application data
		' folder.
		Dim dbFilePath As String = GetFolderPath(SpecialFolder.ApplicationData) & "\TALMELIX\Auto Mail Sender Birthday Edition\amsbe.db"
		Dim myTrans As SQLiteTransaction

		' upgrade from v1.0 data schema
		If FileSystem.FileExists(dbFilePath) Then
			' The old file is attached under the alias "old" with the key shown, so its tables can
			' be read as old.<table> on the same connection.
			ss.Modify(String.Format("ATTACH DATABASE '{0}' AS {1} KEY '{2}'", dbFilePath.Replace("'", "''"), "old", "OLD_DB_KEY_PLACEHOLDER"))
			myTrans = ss.BeginTransaction()
			' Every table is emptied and refilled from its old counterpart inside one transaction.
			' SELECT * copies columns by position, so both schemas need the same columns in the
			' same order.
			ss.Modify("DELETE FROM appsettings; INSERT INTO appsettings SELECT * FROM old.appsettings;" & vbCrLf & _
			"DELETE FROM proxies; INSERT INTO proxies SELECT * FROM old.proxies;" & vbCrLf & _
			"DELETE FROM smtps; INSERT INTO smtps SELECT * FROM old.smtps;" & vbCrLf & _
			"DELETE FROM signs; INSERT INTO signs SELECT * FROM old.signs;" & vbCrLf & _
			"DELETE FROM macros; INSERT INTO macros SELECT * FROM old.macros;" & vbCrLf & _
			"DELETE FROM contacts; INSERT INTO contacts SELECT * FROM old.contacts;" & vbCrLf & _
			"DELETE FROM templates; INSERT INTO templates SELECT * FROM old.templates;" & vbCrLf & _
			"DELETE FROM enterstruc; INSERT INTO enterstruc SELECT * FROM old.enterstruc;" & vbCrLf & _
			"DELETE FROM emps; INSERT INTO emps SELECT * FROM old.emps;" & vbCrLf & _
			"DELETE FROM festivals; INSERT INTO festivals SELECT * FROM old.festivals;" & vbCrLf & _
			"DELETE FROM queuelog; INSERT INTO queuelog SELECT * FROM old.queuelog;")
			myTrans.Commit()
			ss.Modify("DETACH DATABASE old")
			' After an import that leaves settings rows, the old file is renamed with a suffix
			' ending in today's date as yyyyMMdd. The FileExists check above is then false on the
			' next start, so the import does not repeat.
			If ss.Count("appsettings") > 0 Then Rename(dbFilePath, dbFilePath.Replace("amsbe.db", "amsbev2.10-.db." & Format(Today(), "yyyyMMdd")))
		End If
		' upgrade from v2.1-2.3 to currennt
		If ss.Count("macros", "'_first_' = name") < 1 Then
			myTrans = ss.BeginTransaction()
			' Titles become the "_mr_" and "_ms_" placeholders that ReadSettings expects, and an
			' AHEAD_DAYS value of 1 is reset to 0 at the end.
			ss.Modify("UPDATE appsettings SET value = '_mr_' WHERE property = 'MALE_TITLE' AND value = 'Mr.';" & vbCrLf & _
			"UPDATE appsettings SET value = '_ms_' WHERE property = 'FEMALE_TITLE' AND value = 'Ms.';" & vbCrLf & _
			"UPDATE macros SET name = '_first_', text = '_jack_' WHERE name = 'First Name of the Recipient';" & vbCrLf & _
			"UPDATE macros SET name = '_last_', text = '_smith_' WHERE name = 'Last Name of the Recipient';" & vbCrLf & _
			"UPDATE macros SET name = '_full_', text = '_js_' WHERE name = 'Full Name of the Recipient';" & vbCrLf & _
			"UPDATE macros SET name = '_nick_', text = '_jacket_' WHERE name = 'Nickname of the Recipient';" & vbCrLf & _
			"UPDATE macros SET name = '_title_', text = '_manager_' WHERE name = 'Title of the Recipient';" & vbCrLf & _
			"UPDATE macros SET name = '_birth_' WHERE name = 'Birthday of the Recipient';" & vbCrLf & _
			"UPDATE macros SET name = '_age_' WHERE name = 'Age of the Recipient';" & vbCrLf & _
			"UPDATE macros SET name = '_email_' WHERE name = 'Email Address of the Recipient';" & vbCrLf & _
			"UPDATE macros SET name = '_mftitle_' WHERE name = 'Male/Female Title';" & vbCrLf & _
			"UPDATE macros SET name = '_fest_name_', text = '_christmas_' WHERE name = 'Festival Name';" & vbCrLf & _
			"UPDATE macros SET name = '_fest_date_' WHERE name = 'Festival Date';" & vbCrLf & _
			"UPDATE macros SET name = '_long_' WHERE name = 'Long Date';" & vbCrLf & _
			"UPDATE macros SET name = '_short_' WHERE name = 'Short Date';" & vbCrLf & _
			"UPDATE macros SET name = '_longt_' WHERE name = 'Long Time';" & vbCrLf & _
			"UPDATE macros SET name = '_shortt_' WHERE name = 'Short Time';" & vbCrLf & _
			"UPDATE macros SET name = '_longdt_' WHERE name = 'Long Date and Time';" & vbCrLf & _
			"UPDATE macros SET name = '_shortdt_' WHERE name = 'Short Date and Time';" & vbCrLf & _
			"UPDATE macros SET name = '_my_first_' WHERE name = 'My First Name';" & vbCrLf & _
			"UPDATE macros SET name = '_my_last_' WHERE name = 'My Last Name';" & vbCrLf & _
			"UPDATE macros SET name = '_my_full_' WHERE name = 'My Full Name';" & vbCrLf & _
			"UPDATE macros SET name = '_my_nick_' WHERE name = 'My Nickname';" & vbCrLf & _
			"UPDATE macros SET name = '_my_title_' WHERE name = 'My Title';" & vbCrLf & _
			"UPDATE macros SET name = '_my_email_' WHERE name = 'My Email Address';" & vbCrLf & _
			"UPDATE macros SET name = '_web_' WHERE name = 'Website';" & vbCrLf & _
			"UPDATE macros SET name = '_comp_' WHERE name = 'Company Name';" & vbCrLf & _
			"UPDATE macros SET name = '_tel_' WHERE name = 'Tel No.';" & vbCrLf & _
			"UPDATE macros SET name = '_mobile_' WHERE name = 'Mobile Phone';" & vbCrLf & _
			"UPDATE macros SET name = '_fax_' WHERE name = 'Fax No.';" & vbCrLf & _
			"UPDATE macros SET name = '_bank_' WHERE name = 'Bank Account';" & vbCrLf & _
			"UPDATE enterstruc SET name = '_my_com_' WHERE id = '0' AND name = 'Please rename enterprise name.';" & vbCrLf & _
			"UPDATE festivals SET name = '_new_year_' WHERE name = 'New Year''s Day';" & vbCrLf & _
			"UPDATE festivals SET name = '_qr_' WHERE name = 'Valentine''s Day';" & vbCrLf & _
			"UPDATE festivals SET name = '_fn_' WHERE name = 'International Women Day';" & vbCrLf & _
			"UPDATE festivals SET name = '_yr_' WHERE name = 'April Fools Day';" & vbCrLf & _
			"UPDATE festivals SET name = '_ld_' WHERE name = 'International Labor Day';" & vbCrLf & _
			"UPDATE festivals SET name = '_ws_' WHERE name = 'Halloween';" & vbCrLf & _
			"UPDATE festivals SET name = '_sd_' WHERE name = 'Christmas Day';" & vbCrLf & _
			"UPDATE festivals SET name = '_mq_' WHERE name = 'Mother''s Day';" & vbCrLf & _
			"UPDATE festivals SET name = '_fq_' WHERE name = 'Father''s Day';" & vbCrLf & _
			"UPDATE festivals SET name = '_ge_' WHERE name = 'Thanksgiving Day';" & vbCrLf & _
			"UPDATE festivals SET name = '_cge_' WHERE name = 'Canadian Thanksgiving Day';" & vbCrLf & _
			"UPDATE appsettings SET value = '0' WHERE property = 'AHEAD_DAYS' AND value = '1';")
			myTrans.Commit()
		End If
		' upgrade from v2.4-3.2 to current
		If ss.Count("appsettings", "'SEND_FEST' = property") < 1 Then
			' Runs only while no SEND_FEST setting exists, and inserting it as "N" keeps the step
			' from running again. The festival-name macro's sample text becomes "_sd_", and a
			' fixed phrase in template bodies is replaced.
			myTrans = ss.BeginTransaction()
			ss.Modify("INSERT INTO appsettings SELECT 'SEND_FEST', 'N';" & vbCrLf & _
				"UPDATE macros SET name = '_fest_name_', text = '_sd_' WHERE name = '_fest_name_';" & vbCrLf & _
				"UPDATE templates SET content = REPLACE(content, 'Auto Mail Sender™', 'AMS');")
			myTrans.Commit()
		End If
	End Sub

	''' <summary>
	''' Get maximum contacts for current version.
	''' </summary>
	''' <returns>maximum number</returns>
	Public Function GetMaxContacts() As Integer
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Contact limits by license code; "F", every "E" code, "CU" and any unknown code get 15.
		' After the switch, the limit becomes 0 when the executable's size, rounded to whole KB by
		' CInt(bytes / 1024), differs from 372 + 323 + 441 = 1136 by more than 3. For example,
		' 1,163,264 bytes is exactly 1136 and keeps the limit.
		Select Case licenseType
			Case "P1" : GetMaxContacts = 99
			Case "P2" : GetMaxContacts = 199
			Case "P5" : GetMaxContacts = 499
			Case "F" : GetMaxContacts = 15
			Case "E01", "E02", "E05", "E07", "E1", "E2", "E5", "E7", "E10", "EU" : GetMaxContacts = 15
			Case "C07" : GetMaxContacts = 699
			Case "C1" : GetMaxContacts = 999
			Case "C2" : GetMaxContacts = 1999
			Case "C5" : GetMaxContacts = 4999
			Case "C7" : GetMaxContacts = 6999
			Case "C10" : GetMaxContacts = 9999
			Case Else : GetMaxContacts = 15
		End Select
		' if size changed, just set to 0 
		If Math.Abs(CInt(New System.IO.FileInfo(System.Windows.Forms.Application.ExecutablePath).Length / 1024) - 372 - 323 - 441) > 3 Then GetMaxContacts = 0
	End Function

	''' <summary>
	''' Get maximum emps for current version.
	''' </summary>
	''' <returns>maximum number</returns>
	Public Function GetMaxEmps() As Integer
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Employee limits by license code; "P" and "C" codes, "F", "EU" and any unknown code get
		' 15. The same size rule, with 236 + 237 + 663 = 1136, can then turn the limit into 0.
		Select Case licenseType
			Case "P1", "P2", "P5", "F" : GetMaxEmps = 15
			Case "C07", "C1", "C2", "C5", "C7", "C10", "CU" : GetMaxEmps = 15
			Case "E01" : GetMaxEmps = 99
			Case "E02" : GetMaxEmps = 199
			Case "E05" : GetMaxEmps = 499
			Case "E07" : GetMaxEmps = 699
			Case "E1" : GetMaxEmps = 999
			Case "E2" : GetMaxEmps = 1999
			Case "E5" : GetMaxEmps = 4999
			Case "E7" : GetMaxEmps = 6999
			Case "E10" : GetMaxEmps = 9999
			Case Else : GetMaxEmps = 15
		End Select
		' if size changed, just set to 0 
		If Math.Abs(CInt(New System.IO.FileInfo(System.Windows.Forms.Application.ExecutablePath).Length / 1024) - 236 - 237 - 663) > 3 Then GetMaxEmps = 0
	End Function

	''' <summary>
	''' Wait a moment with a prompt.
	''' </summary>
	''' <param name="prompt">prompt string</param>
	''' <param name="f">form</param>
	''' <param name="l">label</param>
	Public Sub WaitPrompt(prompt As String, ByRef f As Form, ByRef l As Label)
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Disables the form and centres the label in its client area; a 400 by 300 client area
		' with a 100 by 20 label puts it at (150, 140). AfterPrompt undoes these changes.
		Cursor.Current = Cursors.WaitCursor
		f.Enabled = False
		l.Visible = True
		l.Text = prompt
		l.Location = New Point((f.ClientSize.Width - l.Width) / 2, (f.ClientSize.Height - l.Height) / 2)
		l.BringToFront()
		' Refresh repaints at once, so the prompt appears before the caller's work holds the UI
		' thread.
		f.Refresh()
	End Sub

	''' <summary>
	''' Restore state after gone through wait prompt.
	''' </summary>
	''' <param name="f">form</param>
	''' <param name="l">label</param>
	Public Sub AfterPrompt(ByRef f As Form, ByRef l As Label)
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Reverses WaitPrompt for the same form and label; without this call the form stays
		' disabled.
		Cursor.Current = Cursors.Default
		l.Visible = False
		f.Enabled = True
	End Sub

	''' <summary>
	''' After changing language with options interface,
	''' we can't see text is changed on the interface which is
	''' hided but is still alive, so here we need to reload
	''' each interface with language. except settings (with
	''' shared language string) and switch (younger choose
	''' language) interfaces.
	''' </summary>
	Public Sub ReloadInterfacesWithLang()
		If Not startPath Like "*Debug" Then On Error Resume Next

		' Each form is disposed and its My.Forms default instance cleared, so the next reference
		' builds a new instance with text in the newly chosen language. Main is not disposed; it
		' reloads its text in place below.
		About.Dispose()
		My.Forms.About = Nothing
		ContactEditor.Dispose()
		My.Forms.ContactEditor = Nothing
		ContactsManager.Dispose()
		My.Forms.ContactsManager = Nothing
		ContactsSearcher.Dispose()
		My.Forms.ContactsSearcher = Nothing
		EmpEditor.Dispose()
		My.Forms.EmpEditor = Nothing
		EmpsManager.Dispose()
		My.Forms.EmpsManager = Nothing
		EmpsSearcher.Dispose()
		My.Forms.EmpsSearcher = Nothing
		EnterStruc.Dispose()
		My.Forms.EnterStruc = Nothing
		FestsManager.Dispose()
		My.Forms.FestsManager = Nothing
		ImportExplain.Dispose()
		My.Forms.ImportExplain = Nothing
		MacroEditor.Dispose()
		My.Forms.MacroEditor = Nothing
		MacrosManager.Dispose()
		My.Forms.MacrosManager = Nothing
		MultiUpdate.Dispose()
		My.Forms.MultiUpdate = Nothing
		Options.Dispose()
		My.Forms.Options = Nothing
		ProxyEditor.Dispose()
		My.Forms.ProxyEditor = Nothing
		QueueLogManager.Dispose()
		My.Forms.QueueLogManager = Nothing
		SelectCard.Dispose()
		My.Forms.SelectCard = Nothing
		SelectDept.Dispose()
		My.Forms.SelectDept = Nothing
		SelectPersons.Dispose()
		My.Forms.SelectPersons = Nothing
		SMTPEditor.Dispose()
		My.Forms.SMTPEditor = Nothing
		Splash.Dispose()
		My.Forms.Splash = Nothing
		TempsManager.Dispose()
		My.Forms.TempsManager = Nothing
		ViewUpgradeLicense.Dispose()
		My.Forms.ViewUpgradeLicense = Nothing

		Main.LoadLangText()
		Main.lLT.Text = GetLicenseText(licenseType, True)
		' The title placeholders are resolved again because their text depends on the language
		' just chosen, using the same rule as ReadSettings.
		mr = ov.GetAppSetting("MALE_TITLE")
		If mr = "_mr_" Then mr = LangText(mr)
		miss = ov.GetAppSetting("FEMALE_TITLE")
		If miss = "_ms_" Then miss = LangText(miss)
	End Sub

	''' <summary>
	''' Open link in browser.
	''' </summary>
	''' <param name="uri">website address</param>
	Public Sub OpenRes(uri As String)
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Double quotes are removed from the address before it is wrapped in quotes for explorer,
		' so it stays one argument. The call does not wait for explorer.
		Shell("explorer """ & uri.Replace("""", String.Empty) & """", AppWinStyle.NormalFocus, Wait:=False)
	End Sub

	''' <summary>
	''' Open specified purchase page.
	''' </summary>
	''' <param name="bIxsara">is me opening it?</param>
	Public Sub Purchase(Optional bIxsara As Boolean = False)
		If Not startPath Like "*Debug" Then On Error Resume Next
		' The "de", "sc" and "tc" language settings each use their own order link; every other
		' language uses u_order.
		Select Case My.Settings.lang
			' bIxsara only changes "source=ui" to "source=bpiao" and has no effect on a URL
			' lacking "source=ui".
			Case "de" : OpenRes(My.Settings.u_order_de.Replace("source=ui", IIf(bIxsara, "source=bpiao", "source=ui").ToString))
			Case "sc" : OpenRes(My.Settings.u_order_sc.Replace("source=ui", IIf(bIxsara, "source=bpiao", "source=ui").ToString))
			Case "tc" : OpenRes(My.Settings.u_order_tc.Replace("source=ui", IIf(bIxsara, "source=bpiao", "source=ui").ToString))
			Case Else : OpenRes(My.Settings.u_order.Replace("source=ui", IIf(bIxsara, "source=bpiao", "source=ui").ToString))
		End Select
	End Sub

End Module
