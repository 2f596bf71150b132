<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpEditor
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        lFirst = New Label()
        tbFName = New TextBox()
        tbMName = New TextBox()
        lMid = New Label()
        tbLName = New TextBox()
        lLast = New Label()
        lFull = New Label()
        cbFullName = New ComboBox()
        tbEmail = New TextBox()
        lEmail = New Label()
        lBirth = New Label()
        dtp = New DateTimePicker()
        tbNickname = New TextBox()
        lNick = New Label()
        lGender = New Label()
        cbGender = New ComboBox()
        tbDept = New TextBox()
        lDept = New Label()
        bDept = New Button()
        tbTitle = New TextBox()
        lTitle = New Label()
        bSA = New Button()
        bSC = New Button()
        bCancel = New Button()
        gbCI = New GroupBox()
        gbSS = New GroupBox()
        bView = New Button()
        bBCC = New Button()
        bCC = New Button()
        tbBCC = New TextBox()
        lBCC = New Label()
        tbCC = New TextBox()
        lCC = New Label()
        cbTemp = New ComboBox()
        lTemp = New Label()
        tt = New ToolTip(components)
        gbCI.SuspendLayout()
        gbSS.SuspendLayout()
        SuspendLayout()
        ' 
        ' lFirst
        ' 
        lFirst.AccessibleDescription = "fn"
        lFirst.AutoSize = True
        lFirst.Font = New Font("Segoe UI", 9F)
        lFirst.ForeColor = SystemColors.ControlText
        lFirst.Location = New Point(9, 24)
        lFirst.Name = "lFirst"
        lFirst.Size = New Size(64, 15)
        lFirst.TabIndex = 0
        lFirst.Text = "&First Name"
        lFirst.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' tbFName
        ' 
        tbFName.BorderStyle = BorderStyle.FixedSingle
        tbFName.Font = New Font("Segoe UI", 9F)
        tbFName.Location = New Point(111, 20)
        tbFName.Margin = New Padding(3, 2, 3, 2)
        tbFName.Name = "tbFName"
        tbFName.Size = New Size(218, 23)
        tbFName.TabIndex = 1
        ' 
        ' tbMName
        ' 
        tbMName.BorderStyle = BorderStyle.FixedSingle
        tbMName.Font = New Font("Segoe UI", 9F)
        tbMName.Location = New Point(429, 20)
        tbMName.Margin = New Padding(3, 2, 3, 2)
        tbMName.Name = "tbMName"
        tbMName.Size = New Size(218, 23)
        tbMName.TabIndex = 3
        ' 
        ' lMid
        ' 
        lMid.AccessibleDescription = "mn"
        lMid.AutoSize = True
        lMid.Font = New Font("Segoe UI", 9F)
        lMid.ForeColor = SystemColors.ControlText
        lMid.Location = New Point(338, 24)
        lMid.Name = "lMid"
        lMid.Size = New Size(79, 15)
        lMid.TabIndex = 2
        lMid.Text = "&Middle Name"
        lMid.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' tbLName
        ' 
        tbLName.BorderStyle = BorderStyle.FixedSingle
        tbLName.Font = New Font("Segoe UI", 9F)
        tbLName.Location = New Point(111, 52)
        tbLName.Margin = New Padding(3, 2, 3, 2)
        tbLName.Name = "tbLName"
        tbLName.Size = New Size(218, 23)
        tbLName.TabIndex = 5
        ' 
        ' lLast
        ' 
        lLast.AccessibleDescription = "ln"
        lLast.AutoSize = True
        lLast.Font = New Font("Segoe UI", 9F)
        lLast.ForeColor = SystemColors.ControlText
        lLast.Location = New Point(9, 56)
        lLast.Name = "lLast"
        lLast.Size = New Size(63, 15)
        lLast.TabIndex = 4
        lLast.Text = "&Last Name"
        lLast.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' lFull
        ' 
        lFull.AccessibleDescription = "fname"
        lFull.AutoSize = True
        lFull.Font = New Font("Segoe UI", 9F)
        lFull.ForeColor = SystemColors.ControlText
        lFull.Location = New Point(338, 56)
        lFull.Name = "lFull"
        lFull.Size = New Size(61, 15)
        lFull.TabIndex = 6
        lFull.Text = "F&ull Name"
        lFull.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' cbFullName
        ' 
        cbFullName.Font = New Font("Segoe UI", 9F)
        cbFullName.FormattingEnabled = True
        cbFullName.Location = New Point(429, 52)
        cbFullName.Margin = New Padding(3, 2, 3, 2)
        cbFullName.Name = "cbFullName"
        cbFullName.Size = New Size(218, 23)
        cbFullName.TabIndex = 7
        ' 
        ' tbEmail
        ' 
        tbEmail.BorderStyle = BorderStyle.FixedSingle
        tbEmail.Font = New Font("Segoe UI", 9F)
        tbEmail.Location = New Point(111, 84)
        tbEmail.Margin = New Padding(3, 2, 3, 2)
        tbEmail.Name = "tbEmail"
        tbEmail.Size = New Size(218, 23)
        tbEmail.TabIndex = 9
        ' 
        ' lEmail
        ' 
        lEmail.AccessibleDescription = "ea"
        lEmail.AutoSize = True
        lEmail.Font = New Font("Segoe UI", 9F)
        lEmail.ForeColor = SystemColors.ControlText
        lEmail.Location = New Point(9, 88)
        lEmail.Name = "lEmail"
        lEmail.Size = New Size(81, 15)
        lEmail.TabIndex = 8
        lEmail.Text = "&eMail Address"
        lEmail.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' lBirth
        ' 
        lBirth.AccessibleDescription = "birthday"
        lBirth.AutoSize = True
        lBirth.Font = New Font("Segoe UI", 9F)
        lBirth.ForeColor = SystemColors.ControlText
        lBirth.Location = New Point(338, 88)
        lBirth.Name = "lBirth"
        lBirth.Size = New Size(51, 15)
        lBirth.TabIndex = 10
        lBirth.Text = "&Birthday"
        lBirth.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' dtp
        ' 
        dtp.CustomFormat = ""
        dtp.DropDownAlign = LeftRightAlignment.Right
        dtp.Font = New Font("Segoe UI", 8F)
        dtp.Location = New Point(429, 84)
        dtp.Margin = New Padding(3, 2, 3, 2)
        dtp.Name = "dtp"
        dtp.Size = New Size(218, 22)
        dtp.TabIndex = 11
        ' 
        ' tbNickname
        ' 
        tbNickname.BorderStyle = BorderStyle.FixedSingle
        tbNickname.Font = New Font("Segoe UI", 9F)
        tbNickname.Location = New Point(111, 116)
        tbNickname.Margin = New Padding(3, 2, 3, 2)
        tbNickname.Name = "tbNickname"
        tbNickname.Size = New Size(218, 23)
        tbNickname.TabIndex = 13
        ' 
        ' lNick
        ' 
        lNick.AccessibleDescription = "nick"
        lNick.AutoSize = True
        lNick.Font = New Font("Segoe UI", 9F)
        lNick.ForeColor = SystemColors.ControlText
        lNick.Location = New Point(9, 120)
        lNick.Name = "lNick"
        lNick.Size = New Size(61, 15)
        lNick.TabIndex = 12
        lNick.Text = "&Nickname"
        lNick.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' lGender
        ' 
        lGender.AccessibleDescription = "gender"
        lGender.AutoSize = True
        lGender.Font = New Font("Segoe UI", 9F)
        lGender.ForeColor = SystemColors.ControlText
        lGender.Location = New Point(9, 152)
        lGender.Name = "lGender"
        lGender.Size = New Size(45, 15)
        lGender.TabIndex = 16
        lGender.Text = "&Gender"
        lGender.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' cbGender
        ' 
        cbGender.DropDownStyle = ComboBoxStyle.DropDownList
        cbGender.Font = New Font("Segoe UI", 9F)
        cbGender.FormattingEnabled = True
        cbGender.Location = New Point(111, 148)
        cbGender.Margin = New Padding(3, 2, 3, 2)
        cbGender.Name = "cbGender"
        cbGender.Size = New Size(218, 23)
        cbGender.TabIndex = 17
        ' 
        ' tbDept
        ' 
        tbDept.BorderStyle = BorderStyle.FixedSingle
        tbDept.Font = New Font("Segoe UI", 9F)
        tbDept.Location = New Point(429, 148)
        tbDept.Margin = New Padding(3, 2, 3, 2)
        tbDept.Name = "tbDept"
        tbDept.ReadOnly = True
        tbDept.Size = New Size(187, 23)
        tbDept.TabIndex = 19
        ' 
        ' lDept
        ' 
        lDept.AccessibleDescription = "dept"
        lDept.AutoSize = True
        lDept.Font = New Font("Segoe UI", 9F)
        lDept.ForeColor = SystemColors.ControlText
        lDept.Location = New Point(338, 152)
        lDept.Name = "lDept"
        lDept.Size = New Size(70, 15)
        lDept.TabIndex = 18
        lDept.Text = "&Department"
        lDept.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' bDept
        ' 
        bDept.Font = New Font("Segoe UI", 7F, FontStyle.Bold)
        bDept.ForeColor = SystemColors.ControlText
        bDept.Location = New Point(625, 148)
        bDept.Name = "bDept"
        bDept.Size = New Size(22, 22)
        bDept.TabIndex = 20
        bDept.Text = "..."
        bDept.UseVisualStyleBackColor = True
        ' 
        ' tbTitle
        ' 
        tbTitle.BorderStyle = BorderStyle.FixedSingle
        tbTitle.Font = New Font("Segoe UI", 9F)
        tbTitle.Location = New Point(429, 116)
        tbTitle.Margin = New Padding(3, 2, 3, 2)
        tbTitle.Name = "tbTitle"
        tbTitle.Size = New Size(218, 23)
        tbTitle.TabIndex = 15
        ' 
        ' lTitle
        ' 
        lTitle.AccessibleDescription = "title"
        lTitle.AutoSize = True
        lTitle.Font = New Font("Segoe UI", 9F)
        lTitle.ForeColor = SystemColors.ControlText
        lTitle.Location = New Point(338, 120)
        lTitle.Name = "lTitle"
        lTitle.Size = New Size(30, 15)
        lTitle.TabIndex = 14
        lTitle.Text = "T&itle"
        lTitle.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' bSA
        ' 
        bSA.AccessibleDescription = "save_add"
        bSA.ImageAlign = ContentAlignment.MiddleLeft
        bSA.Location = New Point(317, 395)
        bSA.Name = "bSA"
        bSA.Size = New Size(140, 40)
        bSA.TabIndex = 29
        bSA.Text = "Sal&var e adicionar"
        bSA.UseVisualStyleBackColor = True
        ' 
        ' bSC
        ' 
        bSC.AccessibleDescription = "save_close"
        bSC.Location = New Point(436, 395)
        bSC.Name = "bSC"
        bSC.Size = New Size(140, 40)
        bSC.TabIndex = 30
        bSC.Text = "Save && &Close"
        bSC.UseVisualStyleBackColor = True
        ' 
        ' bCancel
        ' 
        bCancel.AccessibleDescription = "cancel"
        bCancel.DialogResult = DialogResult.Cancel
        bCancel.Location = New Point(545, 395)
        bCancel.Name = "bCancel"
        bCancel.Size = New Size(140, 40)
        bCancel.TabIndex = 31
        bCancel.Text = "Cancel"
        bCancel.UseVisualStyleBackColor = True
        ' 
        ' gbCI
        ' 
        gbCI.AccessibleDescription = "ei"
        gbCI.Controls.Add(tbNickname)
        gbCI.Controls.Add(tbFName)
        gbCI.Controls.Add(lFirst)
        gbCI.Controls.Add(lMid)
        gbCI.Controls.Add(tbTitle)
        gbCI.Controls.Add(tbMName)
        gbCI.Controls.Add(lTitle)
        gbCI.Controls.Add(lLast)
        gbCI.Controls.Add(tbDept)
        gbCI.Controls.Add(bDept)
        gbCI.Controls.Add(tbLName)
        gbCI.Controls.Add(lDept)
        gbCI.Controls.Add(lFull)
        gbCI.Controls.Add(cbGender)
        gbCI.Controls.Add(cbFullName)
        gbCI.Controls.Add(lGender)
        gbCI.Controls.Add(lEmail)
        gbCI.Controls.Add(tbEmail)
        gbCI.Controls.Add(lNick)
        gbCI.Controls.Add(lBirth)
        gbCI.Controls.Add(dtp)
        gbCI.ForeColor = Color.FromArgb(CByte(0), CByte(102), CByte(204))
        gbCI.Location = New Point(9, 9)
        gbCI.Name = "gbCI"
        gbCI.Size = New Size(656, 181)
        gbCI.TabIndex = 100
        gbCI.TabStop = False
        gbCI.Text = "Employee Information"
        ' 
        ' gbSS
        ' 
        gbSS.AccessibleDescription = "birth_set"
        gbSS.Controls.Add(bView)
        gbSS.Controls.Add(bBCC)
        gbSS.Controls.Add(bCC)
        gbSS.Controls.Add(tbBCC)
        gbSS.Controls.Add(lBCC)
        gbSS.Controls.Add(tbCC)
        gbSS.Controls.Add(lCC)
        gbSS.Controls.Add(cbTemp)
        gbSS.Controls.Add(lTemp)
        gbSS.ForeColor = Color.FromArgb(CByte(0), CByte(102), CByte(204))
        gbSS.Location = New Point(9, 199)
        gbSS.Name = "gbSS"
        gbSS.Size = New Size(656, 187)
        gbSS.TabIndex = 101
        gbSS.TabStop = False
        gbSS.Text = "Sending Settings for Birthday Greeting"
        ' 
        ' bView
        ' 
        bView.AccessibleDescription = ""
        bView.AccessibleName = "view_temp"
        bView.AutoSize = True
        bView.FlatAppearance.BorderSize = 0
        bView.FlatStyle = FlatStyle.Flat
        bView.Font = New Font("Segoe UI", 9F)
        bView.ForeColor = SystemColors.ControlText
        bView.Image = My.Resources.Resources.preview16
        bView.Location = New Point(625, 20)
        bView.Name = "bView"
        bView.Size = New Size(22, 22)
        bView.TabIndex = 22
        tt.SetToolTip(bView, "Views this eMail template.")
        bView.UseVisualStyleBackColor = True
        ' 
        ' bBCC
        ' 
        bBCC.Font = New Font("Segoe UI", 7F, FontStyle.Bold)
        bBCC.ForeColor = SystemColors.ControlText
        bBCC.Location = New Point(80, 143)
        bBCC.Name = "bBCC"
        bBCC.Size = New Size(22, 22)
        bBCC.TabIndex = 28
        bBCC.Text = "..."
        bBCC.UseVisualStyleBackColor = True
        ' 
        ' bCC
        ' 
        bCC.Font = New Font("Segoe UI", 7F, FontStyle.Bold)
        bCC.ForeColor = SystemColors.ControlText
        bCC.Location = New Point(80, 76)
        bCC.Name = "bCC"
        bCC.Size = New Size(22, 22)
        bCC.TabIndex = 25
        bCC.Text = "..."
        bCC.UseVisualStyleBackColor = True
        ' 
        ' tbBCC
        ' 
        tbBCC.BorderStyle = BorderStyle.FixedSingle
        tbBCC.Font = New Font("Segoe UI", 9F)
        tbBCC.Location = New Point(111, 119)
        tbBCC.Margin = New Padding(3, 2, 3, 2)
        tbBCC.MaxLength = 3276700
        tbBCC.Multiline = True
        tbBCC.Name = "tbBCC"
        tbBCC.ReadOnly = True
        tbBCC.ScrollBars = ScrollBars.Vertical
        tbBCC.Size = New Size(536, 58)
        tbBCC.TabIndex = 27
        ' 
        ' lBCC
        ' 
        lBCC.AccessibleDescription = "bcc"
        lBCC.AutoSize = True
        lBCC.Font = New Font("Segoe UI", 9F)
        lBCC.ForeColor = SystemColors.ControlText
        lBCC.Location = New Point(9, 119)
        lBCC.Name = "lBCC"
        lBCC.Size = New Size(30, 15)
        lBCC.TabIndex = 26
        lBCC.Text = "BCC"
        lBCC.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' tbCC
        ' 
        tbCC.BorderStyle = BorderStyle.FixedSingle
        tbCC.Font = New Font("Segoe UI", 9F)
        tbCC.Location = New Point(111, 52)
        tbCC.Margin = New Padding(3, 2, 3, 2)
        tbCC.MaxLength = 3276700
        tbCC.Multiline = True
        tbCC.Name = "tbCC"
        tbCC.ReadOnly = True
        tbCC.ScrollBars = ScrollBars.Vertical
        tbCC.Size = New Size(536, 58)
        tbCC.TabIndex = 24
        ' 
        ' lCC
        ' 
        lCC.AccessibleDescription = "cc"
        lCC.AutoSize = True
        lCC.Font = New Font("Segoe UI", 9F)
        lCC.ForeColor = SystemColors.ControlText
        lCC.Location = New Point(9, 52)
        lCC.Name = "lCC"
        lCC.Size = New Size(23, 15)
        lCC.TabIndex = 23
        lCC.Text = "CC"
        lCC.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' cbTemp
        ' 
        cbTemp.DropDownStyle = ComboBoxStyle.DropDownList
        cbTemp.Font = New Font("Segoe UI", 9F)
        cbTemp.FormattingEnabled = True
        cbTemp.Location = New Point(111, 20)
        cbTemp.Margin = New Padding(3, 2, 3, 2)
        cbTemp.Name = "cbTemp"
        cbTemp.Size = New Size(505, 23)
        cbTemp.TabIndex = 21
        ' 
        ' lTemp
        ' 
        lTemp.AccessibleDescription = "use_temp"
        lTemp.AutoSize = True
        lTemp.Font = New Font("Segoe UI", 9F)
        lTemp.ForeColor = SystemColors.ControlText
        lTemp.Location = New Point(9, 24)
        lTemp.Name = "lTemp"
        lTemp.Size = New Size(84, 15)
        lTemp.TabIndex = 20
        lTemp.Text = "Uses &Template"
        lTemp.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' tt
        ' 
        tt.IsBalloon = True
        ' 
        ' EmpEditor
        ' 
        AutoScaleDimensions = New SizeF(96F, 96F)
        AutoScaleMode = AutoScaleMode.Dpi
        CancelButton = bCancel
        ClientSize = New Size(674, 444)
        Controls.Add(gbSS)
        Controls.Add(gbCI)
        Controls.Add(bCancel)
        Controls.Add(bSC)
        Controls.Add(bSA)
        Font = New Font("Segoe UI", 9F)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Margin = New Padding(3, 5, 3, 5)
        MaximizeBox = False
        MinimizeBox = False
        Name = "EmpEditor"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Notitle"
        gbCI.ResumeLayout(False)
        gbCI.PerformLayout()
        gbSS.ResumeLayout(False)
        gbSS.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents lFirst As Label
    Friend WithEvents tbFName As TextBox
    Friend WithEvents tbMName As TextBox
    Friend WithEvents lMid As Label
    Friend WithEvents tbLName As TextBox
    Friend WithEvents lLast As Label
    Friend WithEvents lFull As Label
    Friend WithEvents cbFullName As ComboBox
    Friend WithEvents tbEmail As TextBox
    Friend WithEvents lEmail As Label
    Friend WithEvents lBirth As Label
    Friend WithEvents dtp As DateTimePicker
    Friend WithEvents tbNickname As TextBox
    Friend WithEvents lNick As Label
    Friend WithEvents lGender As Label
    Friend WithEvents cbGender As ComboBox
    Friend WithEvents tbDept As TextBox
    Friend WithEvents lDept As Label
    Friend WithEvents bDept As Button
    Friend WithEvents tbTitle As TextBox
    Friend WithEvents lTitle As Label
    Friend WithEvents bSA As Button
    Friend WithEvents bSC As Button
    Friend WithEvents bCancel As Button
    Friend WithEvents gbCI As GroupBox
    Friend WithEvents gbSS As GroupBox
    Friend WithEvents tbBCC As TextBox
    Friend WithEvents lBCC As Label
    Friend WithEvents tbCC As TextBox
    Friend WithEvents lCC As Label
    Friend WithEvents cbTemp As ComboBox
    Friend WithEvents lTemp As Label
    Friend WithEvents bCC As Button
    Friend WithEvents bBCC As Button
    Friend WithEvents bView As Button
    Friend WithEvents tt As ToolTip
End Class
