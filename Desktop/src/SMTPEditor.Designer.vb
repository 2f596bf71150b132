<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SMTPEditor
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
        Me.bCancel = New System.Windows.Forms.Button()
        Me.bSC = New System.Windows.Forms.Button()
        Me.bSA = New System.Windows.Forms.Button()
        Me.gb2 = New System.Windows.Forms.GroupBox()
        Me.tbSEmail = New System.Windows.Forms.TextBox()
        Me.l10 = New System.Windows.Forms.Label()
        Me.tbSDisp = New System.Windows.Forms.TextBox()
        Me.l4 = New System.Windows.Forms.Label()
        Me.gb4 = New System.Windows.Forms.GroupBox()
        Me.tbRRREmail = New System.Windows.Forms.TextBox()
        Me.l12 = New System.Windows.Forms.Label()
        Me.tbRRRDisp = New System.Windows.Forms.TextBox()
        Me.l6 = New System.Windows.Forms.Label()
        Me.gb3 = New System.Windows.Forms.GroupBox()
        Me.tbRREmail = New System.Windows.Forms.TextBox()
        Me.l11 = New System.Windows.Forms.Label()
        Me.tbRRDisp = New System.Windows.Forms.TextBox()
        Me.l5 = New System.Windows.Forms.Label()
        Me.gb1 = New System.Windows.Forms.GroupBox()
        Me.l9 = New System.Windows.Forms.Label()
        Me.l3 = New System.Windows.Forms.Label()
        Me.tbEmail = New System.Windows.Forms.TextBox()
        Me.tbPasswd = New System.Windows.Forms.TextBox()
        Me.tbDisp = New System.Windows.Forms.TextBox()
        Me.l8 = New System.Windows.Forms.Label()
        Me.tbUser = New System.Windows.Forms.TextBox()
        Me.l2 = New System.Windows.Forms.Label()
        Me.cbAuth = New System.Windows.Forms.CheckBox()
        Me.rbTLS = New System.Windows.Forms.RadioButton()
        Me.rbSSL = New System.Windows.Forms.RadioButton()
        Me.rbNone = New System.Windows.Forms.RadioButton()
        Me.lSec = New System.Windows.Forms.Label()
        Me.tbPort = New System.Windows.Forms.TextBox()
        Me.l7 = New System.Windows.Forms.Label()
        Me.l1 = New System.Windows.Forms.Label()
        Me.tbServer = New System.Windows.Forms.TextBox()
        Me.gb2.SuspendLayout
        Me.gb4.SuspendLayout
        Me.gb3.SuspendLayout
        Me.gb1.SuspendLayout
        Me.SuspendLayout
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(456, 346)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(140, 40)
        Me.bCancel.TabIndex = 34
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = true
        '
        'bSC
        '
        Me.bSC.AccessibleDescription = "save_close"
        Me.bSC.Location = New System.Drawing.Point(327, 346)
        Me.bSC.Name = "bSC"
        Me.bSC.Size = New System.Drawing.Size(140, 40)
        Me.bSC.TabIndex = 33
        Me.bSC.Text = "Save && &Close"
        Me.bSC.UseVisualStyleBackColor = true
        '
        'bSA
        '
        Me.bSA.AccessibleDescription = "save_add"
        Me.bSA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bSA.Location = New System.Drawing.Point(198, 346)
        Me.bSA.Name = "bSA"
        Me.bSA.Size = New System.Drawing.Size(140, 40)
        Me.bSA.TabIndex = 32
        Me.bSA.Text = "Sa&ve && Add"
        Me.bSA.UseVisualStyleBackColor = true
        '
        'gb2
        '
        Me.gb2.AccessibleDescription = "sender"
        Me.gb2.Controls.Add(Me.tbSEmail)
        Me.gb2.Controls.Add(Me.l10)
        Me.gb2.Controls.Add(Me.tbSDisp)
        Me.gb2.Controls.Add(Me.l4)
        Me.gb2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(102,Byte),Integer), CType(CType(204,Byte),Integer))
        Me.gb2.Location = New System.Drawing.Point(9, 163)
        Me.gb2.Name = "gb2"
        Me.gb2.Size = New System.Drawing.Size(567, 52)
        Me.gb2.TabIndex = 17
        Me.gb2.TabStop = false
        Me.gb2.Text = "Sender"
        '
        'tbSEmail
        '
        Me.tbSEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbSEmail.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.tbSEmail.Location = New System.Drawing.Point(385, 20)
        Me.tbSEmail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbSEmail.Name = "tbSEmail"
        Me.tbSEmail.Size = New System.Drawing.Size(173, 23)
        Me.tbSEmail.TabIndex = 21
        '
        'l10
        '
        Me.l10.AccessibleDescription = "ea_s"
        Me.l10.AutoSize = true
        Me.l10.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.l10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.l10.Location = New System.Drawing.Point(287, 24)
        Me.l10.Name = "l10"
        Me.l10.Size = New System.Drawing.Size(81, 15)
        Me.l10.TabIndex = 20
        Me.l10.Text = "e&Mail Address"
        Me.l10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbSDisp
        '
        Me.tbSDisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbSDisp.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.tbSDisp.Location = New System.Drawing.Point(103, 20)
        Me.tbSDisp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbSDisp.Name = "tbSDisp"
        Me.tbSDisp.Size = New System.Drawing.Size(175, 23)
        Me.tbSDisp.TabIndex = 19
        '
        'l4
        '
        Me.l4.AccessibleDescription = "dis_s"
        Me.l4.AutoSize = true
        Me.l4.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.l4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.l4.Location = New System.Drawing.Point(9, 24)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(80, 15)
        Me.l4.TabIndex = 18
        Me.l4.Text = "D&isplay Name"
        Me.l4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gb4
        '
        Me.gb4.AccessibleDescription = "rrr"
        Me.gb4.Controls.Add(Me.tbRRREmail)
        Me.gb4.Controls.Add(Me.l12)
        Me.gb4.Controls.Add(Me.tbRRRDisp)
        Me.gb4.Controls.Add(Me.l6)
        Me.gb4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(102,Byte),Integer), CType(CType(204,Byte),Integer))
        Me.gb4.Location = New System.Drawing.Point(9, 285)
        Me.gb4.Name = "gb4"
        Me.gb4.Size = New System.Drawing.Size(567, 52)
        Me.gb4.TabIndex = 27
        Me.gb4.TabStop = false
        Me.gb4.Text = "Read Receipt Receiver"
        '
        'tbRRREmail
        '
        Me.tbRRREmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbRRREmail.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.tbRRREmail.Location = New System.Drawing.Point(385, 20)
        Me.tbRRREmail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbRRREmail.Name = "tbRRREmail"
        Me.tbRRREmail.Size = New System.Drawing.Size(173, 23)
        Me.tbRRREmail.TabIndex = 31
        '
        'l12
        '
        Me.l12.AccessibleDescription = "ea_rrr"
        Me.l12.AutoSize = true
        Me.l12.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.l12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.l12.Location = New System.Drawing.Point(287, 24)
        Me.l12.Name = "l12"
        Me.l12.Size = New System.Drawing.Size(81, 15)
        Me.l12.TabIndex = 30
        Me.l12.Text = "eMail A&ddress"
        Me.l12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbRRRDisp
        '
        Me.tbRRRDisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbRRRDisp.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.tbRRRDisp.Location = New System.Drawing.Point(103, 20)
        Me.tbRRRDisp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbRRRDisp.Name = "tbRRRDisp"
        Me.tbRRRDisp.Size = New System.Drawing.Size(175, 23)
        Me.tbRRRDisp.TabIndex = 29
        '
        'l6
        '
        Me.l6.AccessibleDescription = "dis_rrr"
        Me.l6.AutoSize = true
        Me.l6.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.l6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.l6.Location = New System.Drawing.Point(9, 24)
        Me.l6.Name = "l6"
        Me.l6.Size = New System.Drawing.Size(80, 15)
        Me.l6.TabIndex = 28
        Me.l6.Text = "Displa&y Name"
        Me.l6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gb3
        '
        Me.gb3.AccessibleDescription = "rr"
        Me.gb3.Controls.Add(Me.tbRREmail)
        Me.gb3.Controls.Add(Me.l11)
        Me.gb3.Controls.Add(Me.tbRRDisp)
        Me.gb3.Controls.Add(Me.l5)
        Me.gb3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(102,Byte),Integer), CType(CType(204,Byte),Integer))
        Me.gb3.Location = New System.Drawing.Point(9, 224)
        Me.gb3.Name = "gb3"
        Me.gb3.Size = New System.Drawing.Size(567, 52)
        Me.gb3.TabIndex = 22
        Me.gb3.TabStop = false
        Me.gb3.Text = "Reply Receiver"
        '
        'tbRREmail
        '
        Me.tbRREmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbRREmail.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.tbRREmail.Location = New System.Drawing.Point(385, 20)
        Me.tbRREmail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbRREmail.Name = "tbRREmail"
        Me.tbRREmail.Size = New System.Drawing.Size(173, 23)
        Me.tbRREmail.TabIndex = 26
        '
        'l11
        '
        Me.l11.AccessibleDescription = "ea_rr"
        Me.l11.AutoSize = true
        Me.l11.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.l11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.l11.Location = New System.Drawing.Point(287, 24)
        Me.l11.Name = "l11"
        Me.l11.Size = New System.Drawing.Size(81, 15)
        Me.l11.TabIndex = 25
        Me.l11.Text = "eMail Add&ress"
        Me.l11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbRRDisp
        '
        Me.tbRRDisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbRRDisp.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.tbRRDisp.Location = New System.Drawing.Point(103, 20)
        Me.tbRRDisp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbRRDisp.Name = "tbRRDisp"
        Me.tbRRDisp.Size = New System.Drawing.Size(175, 23)
        Me.tbRRDisp.TabIndex = 24
        '
        'l5
        '
        Me.l5.AccessibleDescription = "dis_rr"
        Me.l5.AutoSize = true
        Me.l5.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.l5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.l5.Location = New System.Drawing.Point(9, 24)
        Me.l5.Name = "l5"
        Me.l5.Size = New System.Drawing.Size(80, 15)
        Me.l5.TabIndex = 23
        Me.l5.Text = "Displ&ay Name"
        Me.l5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gb1
        '
        Me.gb1.AccessibleDescription = "ser_aut"
        Me.gb1.Controls.Add(Me.l9)
        Me.gb1.Controls.Add(Me.l3)
        Me.gb1.Controls.Add(Me.tbEmail)
        Me.gb1.Controls.Add(Me.tbPasswd)
        Me.gb1.Controls.Add(Me.tbDisp)
        Me.gb1.Controls.Add(Me.l8)
        Me.gb1.Controls.Add(Me.tbUser)
        Me.gb1.Controls.Add(Me.l2)
        Me.gb1.Controls.Add(Me.cbAuth)
        Me.gb1.Controls.Add(Me.rbTLS)
        Me.gb1.Controls.Add(Me.rbSSL)
        Me.gb1.Controls.Add(Me.rbNone)
        Me.gb1.Controls.Add(Me.lSec)
        Me.gb1.Controls.Add(Me.tbPort)
        Me.gb1.Controls.Add(Me.l7)
        Me.gb1.Controls.Add(Me.l1)
        Me.gb1.Controls.Add(Me.tbServer)
        Me.gb1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(102,Byte),Integer), CType(CType(204,Byte),Integer))
        Me.gb1.Location = New System.Drawing.Point(9, 9)
        Me.gb1.Name = "gb1"
        Me.gb1.Size = New System.Drawing.Size(567, 145)
        Me.gb1.TabIndex = 0
        Me.gb1.TabStop = false
        Me.gb1.Text = "Server && Authentication"
        '
        'l9
        '
        Me.l9.AccessibleDescription = "ea"
        Me.l9.AutoSize = true
        Me.l9.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.l9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.l9.Location = New System.Drawing.Point(287, 116)
        Me.l9.Name = "l9"
        Me.l9.Size = New System.Drawing.Size(81, 15)
        Me.l9.TabIndex = 15
        Me.l9.Text = "&eMail Address"
        Me.l9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'l3
        '
        Me.l3.AccessibleDescription = "dis_a"
        Me.l3.AutoSize = true
        Me.l3.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.l3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.l3.Location = New System.Drawing.Point(9, 116)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(80, 15)
        Me.l3.TabIndex = 13
        Me.l3.Text = "Display &Name"
        Me.l3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbEmail
        '
        Me.tbEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbEmail.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.tbEmail.Location = New System.Drawing.Point(385, 112)
        Me.tbEmail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(173, 23)
        Me.tbEmail.TabIndex = 16
        '
        'tbPasswd
        '
        Me.tbPasswd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbPasswd.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.tbPasswd.Location = New System.Drawing.Point(385, 80)
        Me.tbPasswd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbPasswd.Name = "tbPasswd"
        Me.tbPasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPasswd.Size = New System.Drawing.Size(173, 23)
        Me.tbPasswd.TabIndex = 12
        '
        'tbDisp
        '
        Me.tbDisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbDisp.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.tbDisp.Location = New System.Drawing.Point(103, 112)
        Me.tbDisp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbDisp.Name = "tbDisp"
        Me.tbDisp.Size = New System.Drawing.Size(175, 23)
        Me.tbDisp.TabIndex = 14
        '
        'l8
        '
        Me.l8.AccessibleDescription = "pass"
        Me.l8.AutoSize = true
        Me.l8.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.l8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.l8.Location = New System.Drawing.Point(287, 84)
        Me.l8.Name = "l8"
        Me.l8.Size = New System.Drawing.Size(57, 15)
        Me.l8.TabIndex = 11
        Me.l8.Text = "Pass&word"
        Me.l8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbUser
        '
        Me.tbUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUser.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.tbUser.Location = New System.Drawing.Point(103, 80)
        Me.tbUser.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbUser.Name = "tbUser"
        Me.tbUser.Size = New System.Drawing.Size(175, 23)
        Me.tbUser.TabIndex = 10
        '
        'l2
        '
        Me.l2.AccessibleDescription = "user_s"
        Me.l2.AutoSize = true
        Me.l2.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.l2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.l2.Location = New System.Drawing.Point(9, 84)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(30, 15)
        Me.l2.TabIndex = 9
        Me.l2.Text = "&User"
        Me.l2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbAuth
        '
        Me.cbAuth.AccessibleDescription = "ar"
        Me.cbAuth.AutoSize = true
        Me.cbAuth.Checked = true
        Me.cbAuth.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAuth.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.cbAuth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbAuth.Location = New System.Drawing.Point(9, 52)
        Me.cbAuth.Name = "cbAuth"
        Me.cbAuth.Size = New System.Drawing.Size(155, 19)
        Me.cbAuth.TabIndex = 8
        Me.cbAuth.Text = "Aut&hentication Required"
        Me.cbAuth.UseVisualStyleBackColor = true
        '
        'rbTLS
        '
        Me.rbTLS.AutoSize = true
        Me.rbTLS.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.rbTLS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbTLS.Location = New System.Drawing.Point(510, 52)
        Me.rbTLS.Name = "rbTLS"
        Me.rbTLS.Size = New System.Drawing.Size(44, 19)
        Me.rbTLS.TabIndex = 7
        Me.rbTLS.Tag = ""
        Me.rbTLS.Text = "&TLS"
        Me.rbTLS.UseVisualStyleBackColor = true
        '
        'rbSSL
        '
        Me.rbSSL.AutoSize = true
        Me.rbSSL.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.rbSSL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSSL.Location = New System.Drawing.Point(453, 52)
        Me.rbSSL.Name = "rbSSL"
        Me.rbSSL.Size = New System.Drawing.Size(43, 19)
        Me.rbSSL.TabIndex = 6
        Me.rbSSL.Tag = ""
        Me.rbSSL.Text = "SS&L"
        Me.rbSSL.UseVisualStyleBackColor = true
        '
        'rbNone
        '
        Me.rbNone.AccessibleDescription = "none_s"
        Me.rbNone.AutoSize = true
        Me.rbNone.Checked = true
        Me.rbNone.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.rbNone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbNone.Location = New System.Drawing.Point(383, 52)
        Me.rbNone.Name = "rbNone"
        Me.rbNone.Size = New System.Drawing.Size(54, 19)
        Me.rbNone.TabIndex = 5
        Me.rbNone.TabStop = true
        Me.rbNone.Text = "N&one"
        Me.rbNone.UseVisualStyleBackColor = true
        '
        'lSec
        '
        Me.lSec.AccessibleDescription = "secu"
        Me.lSec.AutoSize = true
        Me.lSec.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.lSec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lSec.Location = New System.Drawing.Point(253, 54)
        Me.lSec.Name = "lSec"
        Me.lSec.Size = New System.Drawing.Size(114, 15)
        Me.lSec.TabIndex = 51
        Me.lSec.Text = "Connection Security"
        Me.lSec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbPort
        '
        Me.tbPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbPort.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.tbPort.Location = New System.Drawing.Point(385, 20)
        Me.tbPort.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbPort.Name = "tbPort"
        Me.tbPort.Size = New System.Drawing.Size(173, 23)
        Me.tbPort.TabIndex = 4
        Me.tbPort.Text = "25"
        '
        'l7
        '
        Me.l7.AccessibleDescription = "port_s"
        Me.l7.AutoSize = true
        Me.l7.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.l7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.l7.Location = New System.Drawing.Point(287, 24)
        Me.l7.Name = "l7"
        Me.l7.Size = New System.Drawing.Size(29, 15)
        Me.l7.TabIndex = 3
        Me.l7.Text = "&Port"
        Me.l7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'l1
        '
        Me.l1.AccessibleDescription = "prs"
        Me.l1.AutoSize = true
        Me.l1.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.l1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.l1.Location = New System.Drawing.Point(9, 24)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(73, 15)
        Me.l1.TabIndex = 1
        Me.l1.Text = "&SMTP Server"
        Me.l1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbServer
        '
        Me.tbServer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbServer.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.tbServer.Location = New System.Drawing.Point(103, 20)
        Me.tbServer.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbServer.Name = "tbServer"
        Me.tbServer.Size = New System.Drawing.Size(175, 23)
        Me.tbServer.TabIndex = 2
        '
        'SMTPEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(584, 394)
        Me.Controls.Add(Me.gb1)
        Me.Controls.Add(Me.gb3)
        Me.Controls.Add(Me.gb4)
        Me.Controls.Add(Me.gb2)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bSC)
        Me.Controls.Add(Me.bSA)
        Me.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "SMTPEditor"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SMTPEditor"
        Me.gb2.ResumeLayout(false)
        Me.gb2.PerformLayout
        Me.gb4.ResumeLayout(false)
        Me.gb4.PerformLayout
        Me.gb3.ResumeLayout(false)
        Me.gb3.PerformLayout
        Me.gb1.ResumeLayout(false)
        Me.gb1.PerformLayout
        Me.ResumeLayout(false)
    End Sub

    Friend WithEvents bCancel As Button
    Friend WithEvents bSC As Button
    Friend WithEvents bSA As Button
    Friend WithEvents gb2 As GroupBox
    Friend WithEvents tbSEmail As TextBox
    Friend WithEvents l10 As Label
    Friend WithEvents tbSDisp As TextBox
    Friend WithEvents l4 As Label
    Friend WithEvents gb4 As GroupBox
    Friend WithEvents tbRRREmail As TextBox
    Friend WithEvents l12 As Label
    Friend WithEvents tbRRRDisp As TextBox
    Friend WithEvents l6 As Label
    Friend WithEvents gb3 As GroupBox
    Friend WithEvents tbRREmail As TextBox
    Friend WithEvents l11 As Label
    Friend WithEvents tbRRDisp As TextBox
    Friend WithEvents l5 As Label
    Friend WithEvents gb1 As GroupBox
    Friend WithEvents l9 As Label
    Friend WithEvents l3 As Label
    Friend WithEvents tbEmail As TextBox
    Friend WithEvents tbPasswd As TextBox
    Friend WithEvents tbDisp As TextBox
    Friend WithEvents l8 As Label
    Friend WithEvents tbUser As TextBox
    Friend WithEvents l2 As Label
    Friend WithEvents cbAuth As CheckBox
    Friend WithEvents rbTLS As RadioButton
    Friend WithEvents rbSSL As RadioButton
    Friend WithEvents rbNone As RadioButton
    Friend WithEvents lSec As Label
    Friend WithEvents tbPort As TextBox
    Friend WithEvents l7 As Label
    Friend WithEvents l1 As Label
    Friend WithEvents tbServer As TextBox
End Class
