<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tc = New System.Windows.Forms.TabControl()
        Me.tpSMTP = New System.Windows.Forms.TabPage()
        Me.tpProxy = New System.Windows.Forms.TabPage()
        Me.tpSign = New System.Windows.Forms.TabPage()
        Me.tpSend = New System.Windows.Forms.TabPage()
        Me.tpOther = New System.Windows.Forms.TabPage()
        Me.tlvSMTPs = New TSSFL.UIControl.TListView()
        Me.chServer = New System.Windows.Forms.ColumnHeader()
        Me.chPort = New System.Windows.Forms.ColumnHeader()
        Me.chEmail = New System.Windows.Forms.ColumnHeader()
        Me.bSNew = New System.Windows.Forms.Button()
        Me.bSGmail = New System.Windows.Forms.Button()
        Me.bSOutlook = New System.Windows.Forms.Button()
        Me.bSEdit = New System.Windows.Forms.Button()
        Me.bSCopy = New System.Windows.Forms.Button()
        Me.bSDel = New System.Windows.Forms.Button()
        Me.bSDef = New System.Windows.Forms.Button()
        Me.bSTest = New System.Windows.Forms.Button()
        Me.tlvProxies = New TSSFL.UIControl.TListView()
        Me.chPServer = New System.Windows.Forms.ColumnHeader()
        Me.chPPort = New System.Windows.Forms.ColumnHeader()
        Me.chPUser = New System.Windows.Forms.ColumnHeader()
        Me.cbUseProxy = New System.Windows.Forms.CheckBox()
        Me.bPNew = New System.Windows.Forms.Button()
        Me.bPEdit = New System.Windows.Forms.Button()
        Me.bPCopy = New System.Windows.Forms.Button()
        Me.bPDel = New System.Windows.Forms.Button()
        Me.bPDef = New System.Windows.Forms.Button()
        Me.bPTest = New System.Windows.Forms.Button()
        Me.tlvSigns = New TSSFL.UIControl.TListView()
        Me.chSName = New System.Windows.Forms.ColumnHeader()
        Me.chSContent = New System.Windows.Forms.ColumnHeader()
        Me.lSName = New System.Windows.Forms.Label()
        Me.tbSName = New System.Windows.Forms.TextBox()
        Me.rbSText = New System.Windows.Forms.RadioButton()
        Me.rbSFile = New System.Windows.Forms.RadioButton()
        Me.tbSContent = New System.Windows.Forms.TextBox()
        Me.cbAddSign = New System.Windows.Forms.CheckBox()
        Me.bGNew = New System.Windows.Forms.Button()
        Me.bGSave = New System.Windows.Forms.Button()
        Me.bGDel = New System.Windows.Forms.Button()
        Me.bGDef = New System.Windows.Forms.Button()
        Me.bGBrowse = New System.Windows.Forms.Button()
        Me.bGMacro = New System.Windows.Forms.Button()
        Me.lSendTime = New System.Windows.Forms.Label()
        Me.dtpSendTime = New System.Windows.Forms.DateTimePicker()
        Me.lAhead = New System.Windows.Forms.Label()
        Me.nudAhead = New System.Windows.Forms.NumericUpDown()
        Me.cbWeekend = New System.Windows.Forms.CheckBox()
        Me.lTryTimes = New System.Windows.Forms.Label()
        Me.nudTryTimes = New System.Windows.Forms.NumericUpDown()
        Me.lTryInt = New System.Windows.Forms.Label()
        Me.nudTryInt = New System.Windows.Forms.NumericUpDown()
        Me.lRecQty = New System.Windows.Forms.Label()
        Me.nudRecQty = New System.Windows.Forms.NumericUpDown()
        Me.lObo = New System.Windows.Forms.Label()
        Me.nudObo = New System.Windows.Forms.NumericUpDown()
        Me.cbSendFest = New System.Windows.Forms.CheckBox()
        Me.lFSM = New System.Windows.Forms.Label()
        Me.rbFT = New System.Windows.Forms.RadioButton()
        Me.rbFB = New System.Windows.Forms.RadioButton()
        Me.rbFO = New System.Windows.Forms.RadioButton()
        Me.cbCCMe = New System.Windows.Forms.CheckBox()
        Me.tbCCEmail = New System.Windows.Forms.TextBox()
        Me.lDF = New System.Windows.Forms.Label()
        Me.cbDF = New System.Windows.Forms.ComboBox()
        Me.lMale = New System.Windows.Forms.Label()
        Me.tbMale = New System.Windows.Forms.TextBox()
        Me.lFemale = New System.Windows.Forms.Label()
        Me.tbFemale = New System.Windows.Forms.TextBox()
        Me.lFont = New System.Windows.Forms.Label()
        Me.cbFont = New System.Windows.Forms.ComboBox()
        Me.lSize = New System.Windows.Forms.Label()
        Me.cbSize = New System.Windows.Forms.ComboBox()
        Me.lType = New System.Windows.Forms.Label()
        Me.rbPlain = New System.Windows.Forms.RadioButton()
        Me.rbRich = New System.Windows.Forms.RadioButton()
        Me.cbStartPos = New System.Windows.Forms.CheckBox()
        Me.lLang = New System.Windows.Forms.Label()
        Me.cbLang = New System.Windows.Forms.ComboBox()
        Me.bRestore = New System.Windows.Forms.Button()
        Me.bOK = New System.Windows.Forms.Button()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.cmsMacros = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiRec = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiFest = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSend = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOth = New System.Windows.Forms.ToolStripMenuItem()
        Me.tc.SuspendLayout()
        Me.tpSMTP.SuspendLayout()
        Me.tpProxy.SuspendLayout()
        Me.tpSign.SuspendLayout()
        Me.tpSend.SuspendLayout()
        Me.tpOther.SuspendLayout()
        Me.cmsMacros.SuspendLayout()
        CType(Me.nudAhead, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTryTimes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTryInt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRecQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudObo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpSMTP)
        Me.tc.Controls.Add(Me.tpProxy)
        Me.tc.Controls.Add(Me.tpSign)
        Me.tc.Controls.Add(Me.tpSend)
        Me.tc.Controls.Add(Me.tpOther)
        Me.tc.Location = New System.Drawing.Point(9, 9)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(542, 385)
        Me.tc.TabIndex = 0
        '
        'tpSMTP
        '
        Me.tpSMTP.Controls.Add(Me.tlvSMTPs)
        Me.tpSMTP.Controls.Add(Me.bSNew)
        Me.tpSMTP.Controls.Add(Me.bSGmail)
        Me.tpSMTP.Controls.Add(Me.bSOutlook)
        Me.tpSMTP.Controls.Add(Me.bSEdit)
        Me.tpSMTP.Controls.Add(Me.bSCopy)
        Me.tpSMTP.Controls.Add(Me.bSDel)
        Me.tpSMTP.Controls.Add(Me.bSDef)
        Me.tpSMTP.Controls.Add(Me.bSTest)
        Me.tpSMTP.AccessibleDescription = "opt_smtps"
        Me.tpSMTP.Location = New System.Drawing.Point(4, 24)
        Me.tpSMTP.Name = "tpSMTP"
        Me.tpSMTP.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSMTP.Size = New System.Drawing.Size(534, 357)
        Me.tpSMTP.TabIndex = 0
        Me.tpSMTP.Text = "SMTP Accounts"
        Me.tpSMTP.UseVisualStyleBackColor = True
        '
        'tpProxy
        '
        Me.tpProxy.Controls.Add(Me.tlvProxies)
        Me.tpProxy.Controls.Add(Me.cbUseProxy)
        Me.tpProxy.Controls.Add(Me.bPNew)
        Me.tpProxy.Controls.Add(Me.bPEdit)
        Me.tpProxy.Controls.Add(Me.bPCopy)
        Me.tpProxy.Controls.Add(Me.bPDel)
        Me.tpProxy.Controls.Add(Me.bPDef)
        Me.tpProxy.Controls.Add(Me.bPTest)
        Me.tpProxy.AccessibleDescription = "opt_proxies"
        Me.tpProxy.Location = New System.Drawing.Point(4, 24)
        Me.tpProxy.Name = "tpProxy"
        Me.tpProxy.Padding = New System.Windows.Forms.Padding(3)
        Me.tpProxy.Size = New System.Drawing.Size(534, 357)
        Me.tpProxy.TabIndex = 1
        Me.tpProxy.Text = "Proxies"
        Me.tpProxy.UseVisualStyleBackColor = True
        '
        'tpSign
        '
        Me.tpSign.Controls.Add(Me.tlvSigns)
        Me.tpSign.Controls.Add(Me.lSName)
        Me.tpSign.Controls.Add(Me.tbSName)
        Me.tpSign.Controls.Add(Me.rbSText)
        Me.tpSign.Controls.Add(Me.rbSFile)
        Me.tpSign.Controls.Add(Me.tbSContent)
        Me.tpSign.Controls.Add(Me.cbAddSign)
        Me.tpSign.Controls.Add(Me.bGNew)
        Me.tpSign.Controls.Add(Me.bGSave)
        Me.tpSign.Controls.Add(Me.bGDel)
        Me.tpSign.Controls.Add(Me.bGDef)
        Me.tpSign.Controls.Add(Me.bGBrowse)
        Me.tpSign.Controls.Add(Me.bGMacro)
        Me.tpSign.AccessibleDescription = "opt_signs"
        Me.tpSign.Location = New System.Drawing.Point(4, 24)
        Me.tpSign.Name = "tpSign"
        Me.tpSign.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSign.Size = New System.Drawing.Size(534, 357)
        Me.tpSign.TabIndex = 2
        Me.tpSign.Text = "Signatures"
        Me.tpSign.UseVisualStyleBackColor = True
        '
        'tpSend
        '
        Me.tpSend.Controls.Add(Me.lSendTime)
        Me.tpSend.Controls.Add(Me.dtpSendTime)
        Me.tpSend.Controls.Add(Me.lAhead)
        Me.tpSend.Controls.Add(Me.nudAhead)
        Me.tpSend.Controls.Add(Me.cbWeekend)
        Me.tpSend.Controls.Add(Me.lTryTimes)
        Me.tpSend.Controls.Add(Me.nudTryTimes)
        Me.tpSend.Controls.Add(Me.lTryInt)
        Me.tpSend.Controls.Add(Me.nudTryInt)
        Me.tpSend.Controls.Add(Me.lRecQty)
        Me.tpSend.Controls.Add(Me.nudRecQty)
        Me.tpSend.Controls.Add(Me.lObo)
        Me.tpSend.Controls.Add(Me.nudObo)
        Me.tpSend.Controls.Add(Me.cbSendFest)
        Me.tpSend.Controls.Add(Me.lFSM)
        Me.tpSend.Controls.Add(Me.rbFT)
        Me.tpSend.Controls.Add(Me.rbFB)
        Me.tpSend.Controls.Add(Me.rbFO)
        Me.tpSend.Controls.Add(Me.cbCCMe)
        Me.tpSend.Controls.Add(Me.tbCCEmail)
        Me.tpSend.AccessibleDescription = "opt_sending"
        Me.tpSend.Location = New System.Drawing.Point(4, 24)
        Me.tpSend.Name = "tpSend"
        Me.tpSend.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSend.Size = New System.Drawing.Size(534, 357)
        Me.tpSend.TabIndex = 3
        Me.tpSend.Text = "Sending"
        Me.tpSend.UseVisualStyleBackColor = True
        '
        'tpOther
        '
        Me.tpOther.Controls.Add(Me.lDF)
        Me.tpOther.Controls.Add(Me.cbDF)
        Me.tpOther.Controls.Add(Me.lMale)
        Me.tpOther.Controls.Add(Me.tbMale)
        Me.tpOther.Controls.Add(Me.lFemale)
        Me.tpOther.Controls.Add(Me.tbFemale)
        Me.tpOther.Controls.Add(Me.lFont)
        Me.tpOther.Controls.Add(Me.cbFont)
        Me.tpOther.Controls.Add(Me.lSize)
        Me.tpOther.Controls.Add(Me.cbSize)
        Me.tpOther.Controls.Add(Me.lType)
        Me.tpOther.Controls.Add(Me.rbPlain)
        Me.tpOther.Controls.Add(Me.rbRich)
        Me.tpOther.Controls.Add(Me.cbStartPos)
        Me.tpOther.Controls.Add(Me.lLang)
        Me.tpOther.Controls.Add(Me.cbLang)
        Me.tpOther.AccessibleDescription = "opt_other"
        Me.tpOther.Location = New System.Drawing.Point(4, 24)
        Me.tpOther.Name = "tpOther"
        Me.tpOther.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOther.Size = New System.Drawing.Size(534, 357)
        Me.tpOther.TabIndex = 4
        Me.tpOther.Text = "Other"
        Me.tpOther.UseVisualStyleBackColor = True
        '
        'tlvSMTPs
        '
        Me.tlvSMTPs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chServer, Me.chPort, Me.chEmail})
        Me.tlvSMTPs.FullRowSelect = True
        Me.tlvSMTPs.GridLines = True
        Me.tlvSMTPs.HideSelection = False
        Me.tlvSMTPs.Location = New System.Drawing.Point(6, 6)
        Me.tlvSMTPs.MultiSelect = False
        Me.tlvSMTPs.Name = "tlvSMTPs"
        Me.tlvSMTPs.Size = New System.Drawing.Size(420, 345)
        Me.tlvSMTPs.TabIndex = 0
        Me.tlvSMTPs.UseCompatibleStateImageBehavior = False
        Me.tlvSMTPs.View = System.Windows.Forms.View.Details
        '
        'chServer
        '
        Me.chServer.Tag = "prs"
        Me.chServer.Text = "Server"
        Me.chServer.Width = 150
        '
        'chPort
        '
        Me.chPort.Tag = "port_s"
        Me.chPort.Text = "Port"
        Me.chPort.Width = 60
        '
        'chEmail
        '
        Me.chEmail.Tag = "ea"
        Me.chEmail.Text = "Email address"
        Me.chEmail.Width = 190
        '
        'bSNew
        '
        Me.bSNew.AccessibleDescription = "add3"
        Me.bSNew.Location = New System.Drawing.Point(432, 6)
        Me.bSNew.Name = "bSNew"
        Me.bSNew.Size = New System.Drawing.Size(96, 27)
        Me.bSNew.TabIndex = 1
        Me.bSNew.Tag = "AN"
        Me.bSNew.Text = "Add..."
        Me.bSNew.UseVisualStyleBackColor = True
        '
        'bSGmail
        '
        Me.bSGmail.AccessibleDescription = "opt_gmail"
        Me.bSGmail.Location = New System.Drawing.Point(432, 39)
        Me.bSGmail.Name = "bSGmail"
        Me.bSGmail.Size = New System.Drawing.Size(96, 27)
        Me.bSGmail.TabIndex = 2
        Me.bSGmail.Tag = "AG"
        Me.bSGmail.Text = "Gmail..."
        Me.bSGmail.UseVisualStyleBackColor = True
        '
        'bSOutlook
        '
        Me.bSOutlook.AccessibleDescription = "opt_outlook"
        Me.bSOutlook.Location = New System.Drawing.Point(432, 72)
        Me.bSOutlook.Name = "bSOutlook"
        Me.bSOutlook.Size = New System.Drawing.Size(96, 27)
        Me.bSOutlook.TabIndex = 3
        Me.bSOutlook.Tag = "AH"
        Me.bSOutlook.Text = "Outlook..."
        Me.bSOutlook.UseVisualStyleBackColor = True
        '
        'bSEdit
        '
        Me.bSEdit.AccessibleDescription = "edit3"
        Me.bSEdit.Location = New System.Drawing.Point(432, 105)
        Me.bSEdit.Name = "bSEdit"
        Me.bSEdit.Size = New System.Drawing.Size(96, 27)
        Me.bSEdit.TabIndex = 4
        Me.bSEdit.Tag = "E"
        Me.bSEdit.Text = "Edit..."
        Me.bSEdit.UseVisualStyleBackColor = True
        '
        'bSCopy
        '
        Me.bSCopy.AccessibleDescription = "copy2"
        Me.bSCopy.Location = New System.Drawing.Point(432, 138)
        Me.bSCopy.Name = "bSCopy"
        Me.bSCopy.Size = New System.Drawing.Size(96, 27)
        Me.bSCopy.TabIndex = 5
        Me.bSCopy.Tag = "C"
        Me.bSCopy.Text = "Copy..."
        Me.bSCopy.UseVisualStyleBackColor = True
        '
        'bSDel
        '
        Me.bSDel.AccessibleDescription = "del2"
        Me.bSDel.Location = New System.Drawing.Point(432, 171)
        Me.bSDel.Name = "bSDel"
        Me.bSDel.Size = New System.Drawing.Size(96, 27)
        Me.bSDel.TabIndex = 6
        Me.bSDel.Text = "Delete"
        Me.bSDel.UseVisualStyleBackColor = True
        '
        'bSDef
        '
        Me.bSDef.AccessibleDescription = "opt_def"
        Me.bSDef.Location = New System.Drawing.Point(432, 204)
        Me.bSDef.Name = "bSDef"
        Me.bSDef.Size = New System.Drawing.Size(96, 27)
        Me.bSDef.TabIndex = 7
        Me.bSDef.Text = "Set as Default"
        Me.bSDef.UseVisualStyleBackColor = True
        '
        'bSTest
        '
        Me.bSTest.AccessibleDescription = "opt_test"
        Me.bSTest.Location = New System.Drawing.Point(432, 237)
        Me.bSTest.Name = "bSTest"
        Me.bSTest.Size = New System.Drawing.Size(96, 27)
        Me.bSTest.TabIndex = 8
        Me.bSTest.Text = "Test"
        Me.bSTest.UseVisualStyleBackColor = True
        '
        'tlvProxies
        '
        Me.tlvProxies.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chPServer, Me.chPPort, Me.chPUser})
        Me.tlvProxies.FullRowSelect = True
        Me.tlvProxies.GridLines = True
        Me.tlvProxies.HideSelection = False
        Me.tlvProxies.Location = New System.Drawing.Point(6, 6)
        Me.tlvProxies.MultiSelect = False
        Me.tlvProxies.Name = "tlvProxies"
        Me.tlvProxies.Size = New System.Drawing.Size(420, 315)
        Me.tlvProxies.TabIndex = 0
        Me.tlvProxies.UseCompatibleStateImageBehavior = False
        Me.tlvProxies.View = System.Windows.Forms.View.Details
        '
        'chPServer
        '
        Me.chPServer.Tag = "prs"
        Me.chPServer.Text = "Server"
        Me.chPServer.Width = 170
        '
        'chPPort
        '
        Me.chPPort.Tag = "port_s"
        Me.chPPort.Text = "Port"
        Me.chPPort.Width = 60
        '
        'chPUser
        '
        Me.chPUser.Tag = "user_s"
        Me.chPUser.Text = "User"
        Me.chPUser.Width = 170
        '
        'cbUseProxy
        '
        Me.cbUseProxy.AccessibleDescription = "opt_use_proxy"
        Me.cbUseProxy.AutoSize = True
        Me.cbUseProxy.Location = New System.Drawing.Point(6, 329)
        Me.cbUseProxy.Name = "cbUseProxy"
        Me.cbUseProxy.Size = New System.Drawing.Size(217, 19)
        Me.cbUseProxy.TabIndex = 1
        Me.cbUseProxy.Text = "Send through the default proxy"
        Me.cbUseProxy.UseVisualStyleBackColor = True
        '
        'bPNew
        '
        Me.bPNew.AccessibleDescription = "add3"
        Me.bPNew.Location = New System.Drawing.Point(432, 6)
        Me.bPNew.Name = "bPNew"
        Me.bPNew.Size = New System.Drawing.Size(96, 27)
        Me.bPNew.TabIndex = 2
        Me.bPNew.Tag = "A"
        Me.bPNew.Text = "Add..."
        Me.bPNew.UseVisualStyleBackColor = True
        '
        'bPEdit
        '
        Me.bPEdit.AccessibleDescription = "edit3"
        Me.bPEdit.Location = New System.Drawing.Point(432, 39)
        Me.bPEdit.Name = "bPEdit"
        Me.bPEdit.Size = New System.Drawing.Size(96, 27)
        Me.bPEdit.TabIndex = 3
        Me.bPEdit.Tag = "E"
        Me.bPEdit.Text = "Edit..."
        Me.bPEdit.UseVisualStyleBackColor = True
        '
        'bPCopy
        '
        Me.bPCopy.AccessibleDescription = "copy2"
        Me.bPCopy.Location = New System.Drawing.Point(432, 72)
        Me.bPCopy.Name = "bPCopy"
        Me.bPCopy.Size = New System.Drawing.Size(96, 27)
        Me.bPCopy.TabIndex = 4
        Me.bPCopy.Tag = "C"
        Me.bPCopy.Text = "Copy..."
        Me.bPCopy.UseVisualStyleBackColor = True
        '
        'bPDel
        '
        Me.bPDel.AccessibleDescription = "del2"
        Me.bPDel.Location = New System.Drawing.Point(432, 105)
        Me.bPDel.Name = "bPDel"
        Me.bPDel.Size = New System.Drawing.Size(96, 27)
        Me.bPDel.TabIndex = 5
        Me.bPDel.Text = "Delete"
        Me.bPDel.UseVisualStyleBackColor = True
        '
        'bPDef
        '
        Me.bPDef.AccessibleDescription = "opt_def"
        Me.bPDef.Location = New System.Drawing.Point(432, 138)
        Me.bPDef.Name = "bPDef"
        Me.bPDef.Size = New System.Drawing.Size(96, 27)
        Me.bPDef.TabIndex = 6
        Me.bPDef.Text = "Set as Default"
        Me.bPDef.UseVisualStyleBackColor = True
        '
        'bPTest
        '
        Me.bPTest.AccessibleDescription = "opt_test"
        Me.bPTest.Location = New System.Drawing.Point(432, 171)
        Me.bPTest.Name = "bPTest"
        Me.bPTest.Size = New System.Drawing.Size(96, 27)
        Me.bPTest.TabIndex = 7
        Me.bPTest.Text = "Test"
        Me.bPTest.UseVisualStyleBackColor = True
        '
        'tlvSigns
        '
        Me.tlvSigns.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chSName, Me.chSContent})
        Me.tlvSigns.FullRowSelect = True
        Me.tlvSigns.GridLines = True
        Me.tlvSigns.HideSelection = False
        Me.tlvSigns.Location = New System.Drawing.Point(6, 6)
        Me.tlvSigns.MultiSelect = False
        Me.tlvSigns.Name = "tlvSigns"
        Me.tlvSigns.Size = New System.Drawing.Size(420, 130)
        Me.tlvSigns.TabIndex = 0
        Me.tlvSigns.UseCompatibleStateImageBehavior = False
        Me.tlvSigns.View = System.Windows.Forms.View.Details
        '
        'chSName
        '
        Me.chSName.Tag = "name"
        Me.chSName.Text = "Name"
        Me.chSName.Width = 150
        '
        'chSContent
        '
        Me.chSContent.Tag = "signa"
        Me.chSContent.Text = "Signature"
        Me.chSContent.Width = 250
        '
        'lSName
        '
        Me.lSName.AccessibleDescription = "name"
        Me.lSName.AutoSize = True
        Me.lSName.Location = New System.Drawing.Point(6, 146)
        Me.lSName.Name = "lSName"
        Me.lSName.TabIndex = 1
        Me.lSName.Text = "Name"
        '
        'tbSName
        '
        Me.tbSName.Location = New System.Drawing.Point(80, 143)
        Me.tbSName.Name = "tbSName"
        Me.tbSName.Size = New System.Drawing.Size(180, 23)
        Me.tbSName.TabIndex = 2
        '
        'rbSText
        '
        Me.rbSText.AccessibleDescription = "opt_text"
        Me.rbSText.AutoSize = True
        Me.rbSText.Checked = True
        Me.rbSText.Location = New System.Drawing.Point(270, 145)
        Me.rbSText.Name = "rbSText"
        Me.rbSText.Size = New System.Drawing.Size(48, 19)
        Me.rbSText.TabIndex = 3
        Me.rbSText.TabStop = True
        Me.rbSText.Text = "Text"
        Me.rbSText.UseVisualStyleBackColor = True
        '
        'rbSFile
        '
        Me.rbSFile.AccessibleDescription = "opt_file"
        Me.rbSFile.AutoSize = True
        Me.rbSFile.Location = New System.Drawing.Point(340, 145)
        Me.rbSFile.Name = "rbSFile"
        Me.rbSFile.Size = New System.Drawing.Size(48, 19)
        Me.rbSFile.TabIndex = 4
        Me.rbSFile.Text = "File"
        Me.rbSFile.UseVisualStyleBackColor = True
        '
        'tbSContent
        '
        Me.tbSContent.AcceptsReturn = True
        Me.tbSContent.Location = New System.Drawing.Point(6, 172)
        Me.tbSContent.Multiline = True
        Me.tbSContent.Name = "tbSContent"
        Me.tbSContent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbSContent.Size = New System.Drawing.Size(420, 149)
        Me.tbSContent.TabIndex = 5
        '
        'cbAddSign
        '
        Me.cbAddSign.AccessibleDescription = "opt_add_sign"
        Me.cbAddSign.AutoSize = True
        Me.cbAddSign.Location = New System.Drawing.Point(6, 329)
        Me.cbAddSign.Name = "cbAddSign"
        Me.cbAddSign.Size = New System.Drawing.Size(295, 19)
        Me.cbAddSign.TabIndex = 6
        Me.cbAddSign.Text = "Add the default signature to new templates"
        Me.cbAddSign.UseVisualStyleBackColor = True
        '
        'bGNew
        '
        Me.bGNew.AccessibleDescription = "opt_new"
        Me.bGNew.Location = New System.Drawing.Point(432, 6)
        Me.bGNew.Name = "bGNew"
        Me.bGNew.Size = New System.Drawing.Size(96, 27)
        Me.bGNew.TabIndex = 7
        Me.bGNew.Text = "New"
        Me.bGNew.UseVisualStyleBackColor = True
        '
        'bGSave
        '
        Me.bGSave.AccessibleDescription = "save"
        Me.bGSave.Location = New System.Drawing.Point(432, 39)
        Me.bGSave.Name = "bGSave"
        Me.bGSave.Size = New System.Drawing.Size(96, 27)
        Me.bGSave.TabIndex = 8
        Me.bGSave.Text = "Save"
        Me.bGSave.UseVisualStyleBackColor = True
        '
        'bGDel
        '
        Me.bGDel.AccessibleDescription = "del2"
        Me.bGDel.Location = New System.Drawing.Point(432, 72)
        Me.bGDel.Name = "bGDel"
        Me.bGDel.Size = New System.Drawing.Size(96, 27)
        Me.bGDel.TabIndex = 9
        Me.bGDel.Text = "Delete"
        Me.bGDel.UseVisualStyleBackColor = True
        '
        'bGDef
        '
        Me.bGDef.AccessibleDescription = "opt_def"
        Me.bGDef.Location = New System.Drawing.Point(432, 105)
        Me.bGDef.Name = "bGDef"
        Me.bGDef.Size = New System.Drawing.Size(96, 27)
        Me.bGDef.TabIndex = 10
        Me.bGDef.Text = "Set as Default"
        Me.bGDef.UseVisualStyleBackColor = True
        '
        'bGBrowse
        '
        Me.bGBrowse.AccessibleDescription = "opt_browse"
        Me.bGBrowse.Location = New System.Drawing.Point(432, 138)
        Me.bGBrowse.Name = "bGBrowse"
        Me.bGBrowse.Size = New System.Drawing.Size(96, 27)
        Me.bGBrowse.TabIndex = 11
        Me.bGBrowse.Text = "Browse..."
        Me.bGBrowse.UseVisualStyleBackColor = True
        '
        'bGMacro
        '
        Me.bGMacro.AccessibleDescription = "mac"
        Me.bGMacro.Location = New System.Drawing.Point(432, 171)
        Me.bGMacro.Name = "bGMacro"
        Me.bGMacro.Size = New System.Drawing.Size(96, 27)
        Me.bGMacro.TabIndex = 12
        Me.bGMacro.Text = "Macro"
        Me.bGMacro.UseVisualStyleBackColor = True
        '
        'lSendTime
        '
        Me.lSendTime.AccessibleDescription = "opt_send_time"
        Me.lSendTime.AutoSize = True
        Me.lSendTime.Location = New System.Drawing.Point(9, 12)
        Me.lSendTime.Name = "lSendTime"
        Me.lSendTime.TabIndex = 0
        Me.lSendTime.Text = "Sending time"
        '
        'dtpSendTime
        '
        Me.dtpSendTime.CustomFormat = "HH:mm"
        Me.dtpSendTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSendTime.Location = New System.Drawing.Point(300, 9)
        Me.dtpSendTime.Name = "dtpSendTime"
        Me.dtpSendTime.ShowUpDown = True
        Me.dtpSendTime.Size = New System.Drawing.Size(70, 23)
        Me.dtpSendTime.TabIndex = 1
        '
        'lAhead
        '
        Me.lAhead.AccessibleDescription = "opt_ahead_days"
        Me.lAhead.AutoSize = True
        Me.lAhead.Location = New System.Drawing.Point(9, 43)
        Me.lAhead.Name = "lAhead"
        Me.lAhead.TabIndex = 2
        Me.lAhead.Text = "Days to send ahead"
        '
        'nudAhead
        '
        Me.nudAhead.Location = New System.Drawing.Point(300, 40)
        Me.nudAhead.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudAhead.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAhead.Name = "nudAhead"
        Me.nudAhead.Size = New System.Drawing.Size(70, 23)
        Me.nudAhead.TabIndex = 3
        '
        'cbWeekend
        '
        Me.cbWeekend.AccessibleDescription = "opt_weekend"
        Me.cbWeekend.AutoSize = True
        Me.cbWeekend.Location = New System.Drawing.Point(9, 73)
        Me.cbWeekend.Name = "cbWeekend"
        Me.cbWeekend.Size = New System.Drawing.Size(301, 19)
        Me.cbWeekend.TabIndex = 4
        Me.cbWeekend.Text = "Send weekend greetings on the Friday before"
        Me.cbWeekend.UseVisualStyleBackColor = True
        '
        'lTryTimes
        '
        Me.lTryTimes.AccessibleDescription = "opt_try_times"
        Me.lTryTimes.AutoSize = True
        Me.lTryTimes.Location = New System.Drawing.Point(9, 105)
        Me.lTryTimes.Name = "lTryTimes"
        Me.lTryTimes.TabIndex = 5
        Me.lTryTimes.Text = "Retries after a failure"
        '
        'nudTryTimes
        '
        Me.nudTryTimes.Location = New System.Drawing.Point(300, 102)
        Me.nudTryTimes.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudTryTimes.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudTryTimes.Name = "nudTryTimes"
        Me.nudTryTimes.Size = New System.Drawing.Size(70, 23)
        Me.nudTryTimes.TabIndex = 6
        '
        'lTryInt
        '
        Me.lTryInt.AccessibleDescription = "opt_try_interval"
        Me.lTryInt.AutoSize = True
        Me.lTryInt.Location = New System.Drawing.Point(9, 136)
        Me.lTryInt.Name = "lTryInt"
        Me.lTryInt.TabIndex = 7
        Me.lTryInt.Text = "Minutes between retries"
        '
        'nudTryInt
        '
        Me.nudTryInt.Location = New System.Drawing.Point(300, 133)
        Me.nudTryInt.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nudTryInt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTryInt.Name = "nudTryInt"
        Me.nudTryInt.Size = New System.Drawing.Size(70, 23)
        Me.nudTryInt.TabIndex = 8
        '
        'lRecQty
        '
        Me.lRecQty.AccessibleDescription = "opt_rec_qty"
        Me.lRecQty.AutoSize = True
        Me.lRecQty.Location = New System.Drawing.Point(9, 167)
        Me.lRecQty.Name = "lRecQty"
        Me.lRecQty.TabIndex = 9
        Me.lRecQty.Text = "Recipients per email"
        '
        'nudRecQty
        '
        Me.nudRecQty.Location = New System.Drawing.Point(300, 164)
        Me.nudRecQty.Maximum = New Decimal(New Integer() {96, 0, 0, 0})
        Me.nudRecQty.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRecQty.Name = "nudRecQty"
        Me.nudRecQty.Size = New System.Drawing.Size(70, 23)
        Me.nudRecQty.TabIndex = 10
        '
        'lObo
        '
        Me.lObo.AccessibleDescription = "opt_obo"
        Me.lObo.AutoSize = True
        Me.lObo.Location = New System.Drawing.Point(9, 198)
        Me.lObo.Name = "lObo"
        Me.lObo.TabIndex = 11
        Me.lObo.Text = "Seconds between emails sent one by one"
        '
        'nudObo
        '
        Me.nudObo.Location = New System.Drawing.Point(300, 195)
        Me.nudObo.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.nudObo.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudObo.Name = "nudObo"
        Me.nudObo.Size = New System.Drawing.Size(70, 23)
        Me.nudObo.TabIndex = 12
        '
        'cbSendFest
        '
        Me.cbSendFest.AccessibleDescription = "opt_send_fest"
        Me.cbSendFest.AutoSize = True
        Me.cbSendFest.Location = New System.Drawing.Point(9, 228)
        Me.cbSendFest.Name = "cbSendFest"
        Me.cbSendFest.Size = New System.Drawing.Size(171, 19)
        Me.cbSendFest.TabIndex = 13
        Me.cbSendFest.Text = "Send festival greetings"
        Me.cbSendFest.UseVisualStyleBackColor = True
        '
        'lFSM
        '
        Me.lFSM.AccessibleDescription = "opt_fsm"
        Me.lFSM.AutoSize = True
        Me.lFSM.Location = New System.Drawing.Point(9, 260)
        Me.lFSM.Name = "lFSM"
        Me.lFSM.TabIndex = 14
        Me.lFSM.Text = "Festival greetings go out"
        '
        'rbFT
        '
        Me.rbFT.AccessibleDescription = "opt_fsm_t"
        Me.rbFT.AutoSize = True
        Me.rbFT.Location = New System.Drawing.Point(300, 259)
        Me.rbFT.Name = "rbFT"
        Me.rbFT.Size = New System.Drawing.Size(61, 19)
        Me.rbFT.TabIndex = 15
        Me.rbFT.Text = "To all"
        Me.rbFT.UseVisualStyleBackColor = True
        '
        'rbFB
        '
        Me.rbFB.AccessibleDescription = "bcc"
        Me.rbFB.AutoSize = True
        Me.rbFB.Location = New System.Drawing.Point(370, 259)
        Me.rbFB.Name = "rbFB"
        Me.rbFB.Size = New System.Drawing.Size(41, 19)
        Me.rbFB.TabIndex = 16
        Me.rbFB.Text = "BCC"
        Me.rbFB.UseVisualStyleBackColor = True
        '
        'rbFO
        '
        Me.rbFO.AccessibleDescription = "opt_fsm_o"
        Me.rbFO.AutoSize = True
        Me.rbFO.Location = New System.Drawing.Point(430, 259)
        Me.rbFO.Name = "rbFO"
        Me.rbFO.Size = New System.Drawing.Size(87, 19)
        Me.rbFO.TabIndex = 17
        Me.rbFO.Text = "One by one"
        Me.rbFO.UseVisualStyleBackColor = True
        '
        'cbCCMe
        '
        Me.cbCCMe.AccessibleDescription = "opt_cc_me"
        Me.cbCCMe.AutoSize = True
        Me.cbCCMe.Location = New System.Drawing.Point(9, 290)
        Me.cbCCMe.Name = "cbCCMe"
        Me.cbCCMe.Size = New System.Drawing.Size(184, 19)
        Me.cbCCMe.TabIndex = 18
        Me.cbCCMe.Text = "Send a copy (CC) to me at"
        Me.cbCCMe.UseVisualStyleBackColor = True
        '
        'tbCCEmail
        '
        Me.tbCCEmail.Location = New System.Drawing.Point(300, 288)
        Me.tbCCEmail.Name = "tbCCEmail"
        Me.tbCCEmail.Size = New System.Drawing.Size(220, 23)
        Me.tbCCEmail.TabIndex = 19
        '
        'lDF
        '
        Me.lDF.AccessibleDescription = "opt_date_format"
        Me.lDF.AutoSize = True
        Me.lDF.Location = New System.Drawing.Point(9, 12)
        Me.lDF.Name = "lDF"
        Me.lDF.TabIndex = 0
        Me.lDF.Text = "Date format"
        '
        'cbDF
        '
        Me.cbDF.Items.AddRange(New Object() {"MMMM dd", "dd MMMM", "MM/dd", "dd/MM", "dd.MM."})
        Me.cbDF.Location = New System.Drawing.Point(300, 9)
        Me.cbDF.Name = "cbDF"
        Me.cbDF.Size = New System.Drawing.Size(150, 23)
        Me.cbDF.TabIndex = 1
        '
        'lMale
        '
        Me.lMale.AccessibleDescription = "opt_male"
        Me.lMale.AutoSize = True
        Me.lMale.Location = New System.Drawing.Point(9, 43)
        Me.lMale.Name = "lMale"
        Me.lMale.TabIndex = 2
        Me.lMale.Text = "Title for men"
        '
        'tbMale
        '
        Me.tbMale.Location = New System.Drawing.Point(300, 40)
        Me.tbMale.Name = "tbMale"
        Me.tbMale.Size = New System.Drawing.Size(150, 23)
        Me.tbMale.TabIndex = 3
        '
        'lFemale
        '
        Me.lFemale.AccessibleDescription = "opt_female"
        Me.lFemale.AutoSize = True
        Me.lFemale.Location = New System.Drawing.Point(9, 74)
        Me.lFemale.Name = "lFemale"
        Me.lFemale.TabIndex = 4
        Me.lFemale.Text = "Title for women"
        '
        'tbFemale
        '
        Me.tbFemale.Location = New System.Drawing.Point(300, 71)
        Me.tbFemale.Name = "tbFemale"
        Me.tbFemale.Size = New System.Drawing.Size(150, 23)
        Me.tbFemale.TabIndex = 5
        '
        'lFont
        '
        Me.lFont.AccessibleDescription = "set_font"
        Me.lFont.AutoSize = True
        Me.lFont.Location = New System.Drawing.Point(9, 105)
        Me.lFont.Name = "lFont"
        Me.lFont.TabIndex = 6
        Me.lFont.Text = "Font"
        '
        'cbFont
        '
        Me.cbFont.Location = New System.Drawing.Point(300, 102)
        Me.cbFont.Name = "cbFont"
        Me.cbFont.Size = New System.Drawing.Size(200, 23)
        Me.cbFont.TabIndex = 7
        '
        'lSize
        '
        Me.lSize.AccessibleDescription = "set_size"
        Me.lSize.AutoSize = True
        Me.lSize.Location = New System.Drawing.Point(9, 136)
        Me.lSize.Name = "lSize"
        Me.lSize.TabIndex = 8
        Me.lSize.Text = "Font size"
        '
        'cbSize
        '
        Me.cbSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSize.Items.AddRange(New Object() {"8", "10", "12", "14", "18", "24", "36"})
        Me.cbSize.Location = New System.Drawing.Point(300, 133)
        Me.cbSize.Name = "cbSize"
        Me.cbSize.Size = New System.Drawing.Size(70, 23)
        Me.cbSize.TabIndex = 9
        '
        'lType
        '
        Me.lType.AccessibleDescription = "etype"
        Me.lType.AutoSize = True
        Me.lType.Location = New System.Drawing.Point(9, 167)
        Me.lType.Name = "lType"
        Me.lType.TabIndex = 10
        Me.lType.Text = "Email type"
        '
        'rbPlain
        '
        Me.rbPlain.AccessibleDescription = "ptext_s"
        Me.rbPlain.AutoSize = True
        Me.rbPlain.Location = New System.Drawing.Point(300, 166)
        Me.rbPlain.Name = "rbPlain"
        Me.rbPlain.Size = New System.Drawing.Size(87, 19)
        Me.rbPlain.TabIndex = 11
        Me.rbPlain.Text = "Plain text"
        Me.rbPlain.UseVisualStyleBackColor = True
        '
        'rbRich
        '
        Me.rbRich.AccessibleDescription = "rtext_s"
        Me.rbRich.AutoSize = True
        Me.rbRich.Location = New System.Drawing.Point(400, 166)
        Me.rbRich.Name = "rbRich"
        Me.rbRich.Size = New System.Drawing.Size(126, 19)
        Me.rbRich.TabIndex = 12
        Me.rbRich.Text = "Rich text (HTML)"
        Me.rbRich.UseVisualStyleBackColor = True
        '
        'cbStartPos
        '
        Me.cbStartPos.AccessibleDescription = "opt_start_pos"
        Me.cbStartPos.AutoSize = True
        Me.cbStartPos.Location = New System.Drawing.Point(9, 197)
        Me.cbStartPos.Name = "cbStartPos"
        Me.cbStartPos.Size = New System.Drawing.Size(204, 19)
        Me.cbStartPos.TabIndex = 13
        Me.cbStartPos.Text = "Remember the window position"
        Me.cbStartPos.UseVisualStyleBackColor = True
        '
        'lLang
        '
        Me.lLang.AccessibleDescription = "opt_lang"
        Me.lLang.AutoSize = True
        Me.lLang.Location = New System.Drawing.Point(9, 229)
        Me.lLang.Name = "lLang"
        Me.lLang.TabIndex = 14
        Me.lLang.Text = "Language"
        '
        'cbLang
        '
        Me.cbLang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLang.Location = New System.Drawing.Point(300, 226)
        Me.cbLang.Name = "cbLang"
        Me.cbLang.Size = New System.Drawing.Size(100, 23)
        Me.cbLang.TabIndex = 15
        '
        'bRestore
        '
        Me.bRestore.AccessibleDescription = "restore"
        Me.bRestore.Location = New System.Drawing.Point(9, 403)
        Me.bRestore.Name = "bRestore"
        Me.bRestore.Size = New System.Drawing.Size(93, 27)
        Me.bRestore.TabIndex = 1
        Me.bRestore.Text = "Restore"
        Me.bRestore.UseVisualStyleBackColor = True
        '
        'bOK
        '
        Me.bOK.AccessibleDescription = "ok"
        Me.bOK.Location = New System.Drawing.Point(360, 403)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(93, 27)
        Me.bOK.TabIndex = 2
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(458, 403)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(93, 27)
        Me.bCancel.TabIndex = 3
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'cmsMacros
        '
        Me.cmsMacros.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRec, Me.tsmiFest, Me.tsmiSend, Me.tsmiMy, Me.tsmiOth})
        Me.cmsMacros.Name = "cmsMacros"
        '
        'tsmiRec
        '
        Me.tsmiRec.AccessibleDescription = "rec_info"
        Me.tsmiRec.Name = "tsmiRec"
        Me.tsmiRec.Text = "Recipient information"
        '
        'tsmiFest
        '
        Me.tsmiFest.AccessibleDescription = "fest_info"
        Me.tsmiFest.Name = "tsmiFest"
        Me.tsmiFest.Text = "Festival information"
        '
        'tsmiSend
        '
        Me.tsmiSend.AccessibleDescription = "send_dt"
        Me.tsmiSend.Name = "tsmiSend"
        Me.tsmiSend.Text = "Sending date and time"
        '
        'tsmiMy
        '
        Me.tsmiMy.AccessibleDescription = "my_info"
        Me.tsmiMy.Name = "tsmiMy"
        Me.tsmiMy.Text = "My information"
        '
        'tsmiOth
        '
        Me.tsmiOth.AccessibleDescription = "other_info"
        Me.tsmiOth.Name = "tsmiOth"
        Me.tsmiOth.Text = "Other information"
        '
        'Options
        '
        Me.AcceptButton = Me.bOK
        Me.AccessibleDescription = "main_options"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(560, 439)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.bRestore)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Options"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.tc.ResumeLayout(False)
        Me.tpSMTP.ResumeLayout(False)
        Me.tpSMTP.PerformLayout()
        Me.tpProxy.ResumeLayout(False)
        Me.tpProxy.PerformLayout()
        Me.tpSign.ResumeLayout(False)
        Me.tpSign.PerformLayout()
        Me.tpSend.ResumeLayout(False)
        Me.tpSend.PerformLayout()
        Me.tpOther.ResumeLayout(False)
        Me.tpOther.PerformLayout()
        Me.cmsMacros.ResumeLayout(False)
        CType(Me.nudAhead, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTryTimes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTryInt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRecQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudObo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tpSMTP As System.Windows.Forms.TabPage
    Friend WithEvents tpProxy As System.Windows.Forms.TabPage
    Friend WithEvents tpSign As System.Windows.Forms.TabPage
    Friend WithEvents tpSend As System.Windows.Forms.TabPage
    Friend WithEvents tpOther As System.Windows.Forms.TabPage
    Friend WithEvents tlvSMTPs As TSSFL.UIControl.TListView
    Friend WithEvents chServer As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPort As System.Windows.Forms.ColumnHeader
    Friend WithEvents chEmail As System.Windows.Forms.ColumnHeader
    Friend WithEvents bSNew As System.Windows.Forms.Button
    Friend WithEvents bSGmail As System.Windows.Forms.Button
    Friend WithEvents bSOutlook As System.Windows.Forms.Button
    Friend WithEvents bSEdit As System.Windows.Forms.Button
    Friend WithEvents bSCopy As System.Windows.Forms.Button
    Friend WithEvents bSDel As System.Windows.Forms.Button
    Friend WithEvents bSDef As System.Windows.Forms.Button
    Friend WithEvents bSTest As System.Windows.Forms.Button
    Friend WithEvents tlvProxies As TSSFL.UIControl.TListView
    Friend WithEvents chPServer As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPPort As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPUser As System.Windows.Forms.ColumnHeader
    Friend WithEvents cbUseProxy As System.Windows.Forms.CheckBox
    Friend WithEvents bPNew As System.Windows.Forms.Button
    Friend WithEvents bPEdit As System.Windows.Forms.Button
    Friend WithEvents bPCopy As System.Windows.Forms.Button
    Friend WithEvents bPDel As System.Windows.Forms.Button
    Friend WithEvents bPDef As System.Windows.Forms.Button
    Friend WithEvents bPTest As System.Windows.Forms.Button
    Friend WithEvents tlvSigns As TSSFL.UIControl.TListView
    Friend WithEvents chSName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSContent As System.Windows.Forms.ColumnHeader
    Friend WithEvents lSName As System.Windows.Forms.Label
    Friend WithEvents tbSName As System.Windows.Forms.TextBox
    Friend WithEvents rbSText As System.Windows.Forms.RadioButton
    Friend WithEvents rbSFile As System.Windows.Forms.RadioButton
    Friend WithEvents tbSContent As System.Windows.Forms.TextBox
    Friend WithEvents cbAddSign As System.Windows.Forms.CheckBox
    Friend WithEvents bGNew As System.Windows.Forms.Button
    Friend WithEvents bGSave As System.Windows.Forms.Button
    Friend WithEvents bGDel As System.Windows.Forms.Button
    Friend WithEvents bGDef As System.Windows.Forms.Button
    Friend WithEvents bGBrowse As System.Windows.Forms.Button
    Friend WithEvents bGMacro As System.Windows.Forms.Button
    Friend WithEvents lSendTime As System.Windows.Forms.Label
    Friend WithEvents dtpSendTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lAhead As System.Windows.Forms.Label
    Friend WithEvents nudAhead As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbWeekend As System.Windows.Forms.CheckBox
    Friend WithEvents lTryTimes As System.Windows.Forms.Label
    Friend WithEvents nudTryTimes As System.Windows.Forms.NumericUpDown
    Friend WithEvents lTryInt As System.Windows.Forms.Label
    Friend WithEvents nudTryInt As System.Windows.Forms.NumericUpDown
    Friend WithEvents lRecQty As System.Windows.Forms.Label
    Friend WithEvents nudRecQty As System.Windows.Forms.NumericUpDown
    Friend WithEvents lObo As System.Windows.Forms.Label
    Friend WithEvents nudObo As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbSendFest As System.Windows.Forms.CheckBox
    Friend WithEvents lFSM As System.Windows.Forms.Label
    Friend WithEvents rbFT As System.Windows.Forms.RadioButton
    Friend WithEvents rbFB As System.Windows.Forms.RadioButton
    Friend WithEvents rbFO As System.Windows.Forms.RadioButton
    Friend WithEvents cbCCMe As System.Windows.Forms.CheckBox
    Friend WithEvents tbCCEmail As System.Windows.Forms.TextBox
    Friend WithEvents lDF As System.Windows.Forms.Label
    Friend WithEvents cbDF As System.Windows.Forms.ComboBox
    Friend WithEvents lMale As System.Windows.Forms.Label
    Friend WithEvents tbMale As System.Windows.Forms.TextBox
    Friend WithEvents lFemale As System.Windows.Forms.Label
    Friend WithEvents tbFemale As System.Windows.Forms.TextBox
    Friend WithEvents lFont As System.Windows.Forms.Label
    Friend WithEvents cbFont As System.Windows.Forms.ComboBox
    Friend WithEvents lSize As System.Windows.Forms.Label
    Friend WithEvents cbSize As System.Windows.Forms.ComboBox
    Friend WithEvents lType As System.Windows.Forms.Label
    Friend WithEvents rbPlain As System.Windows.Forms.RadioButton
    Friend WithEvents rbRich As System.Windows.Forms.RadioButton
    Friend WithEvents cbStartPos As System.Windows.Forms.CheckBox
    Friend WithEvents lLang As System.Windows.Forms.Label
    Friend WithEvents cbLang As System.Windows.Forms.ComboBox
    Friend WithEvents bRestore As System.Windows.Forms.Button
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents cmsMacros As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiRec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOth As System.Windows.Forms.ToolStripMenuItem
End Class
