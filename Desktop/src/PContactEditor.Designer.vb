<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PContactEditor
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PContactEditor))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbFName = New System.Windows.Forms.TextBox()
        Me.tbMName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbLName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbFullName = New System.Windows.Forms.ComboBox()
        Me.tbEmail = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtp = New System.Windows.Forms.DateTimePicker()
        Me.tbNickname = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbGender = New System.Windows.Forms.ComboBox()
        Me.cbCategory = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbTitle = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.bSA = New System.Windows.Forms.Button()
        Me.bSC = New System.Windows.Forms.Button()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.gbCI = New System.Windows.Forms.GroupBox()
        Me.gbSS = New System.Windows.Forms.GroupBox()
        Me.bView = New System.Windows.Forms.Button()
        Me.bBCC = New System.Windows.Forms.Button()
        Me.bCC = New System.Windows.Forms.Button()
        Me.tbBCC = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tbCC = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbTemp = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbCI.SuspendLayout()
        Me.gbSS.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "FIRST_NAME_S"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbFName
        '
        Me.tbFName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFName.Location = New System.Drawing.Point(121, 23)
        Me.tbFName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbFName.Name = "tbFName"
        Me.tbFName.Size = New System.Drawing.Size(218, 22)
        Me.tbFName.TabIndex = 1
        '
        'tbMName
        '
        Me.tbMName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMName.Location = New System.Drawing.Point(460, 23)
        Me.tbMName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbMName.Name = "tbMName"
        Me.tbMName.Size = New System.Drawing.Size(218, 22)
        Me.tbMName.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(348, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "MIDDLE_NAME_S"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbLName
        '
        Me.tbLName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLName.Location = New System.Drawing.Point(121, 54)
        Me.tbLName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbLName.Name = "tbLName"
        Me.tbLName.Size = New System.Drawing.Size(218, 22)
        Me.tbLName.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 14)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "LAST_NAME_S"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(348, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 14)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "FULL_NAME_S"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbFullName
        '
        Me.cbFullName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFullName.FormattingEnabled = True
        Me.cbFullName.Location = New System.Drawing.Point(460, 54)
        Me.cbFullName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbFullName.Name = "cbFullName"
        Me.cbFullName.Size = New System.Drawing.Size(218, 22)
        Me.cbFullName.TabIndex = 7
        '
        'tbEmail
        '
        Me.tbEmail.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbEmail.Location = New System.Drawing.Point(121, 85)
        Me.tbEmail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(218, 22)
        Me.tbEmail.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 14)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "EMAIL_S"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(348, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 14)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "BIRTHDAY_S"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtp
        '
        Me.dtp.CustomFormat = ""
        Me.dtp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtp.Location = New System.Drawing.Point(460, 85)
        Me.dtp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(218, 22)
        Me.dtp.TabIndex = 11
        '
        'tbNickname
        '
        Me.tbNickname.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNickname.Location = New System.Drawing.Point(121, 116)
        Me.tbNickname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbNickname.Name = "tbNickname"
        Me.tbNickname.Size = New System.Drawing.Size(218, 22)
        Me.tbNickname.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 14)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "NICKNAME_S"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 151)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 14)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "GENDER_S"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbGender
        '
        Me.cbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGender.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbGender.FormattingEnabled = True
        Me.cbGender.Location = New System.Drawing.Point(121, 147)
        Me.cbGender.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbGender.Name = "cbGender"
        Me.cbGender.Size = New System.Drawing.Size(218, 22)
        Me.cbGender.TabIndex = 17
        '
        'cbCategory
        '
        Me.cbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCategory.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCategory.FormattingEnabled = True
        Me.cbCategory.Location = New System.Drawing.Point(460, 147)
        Me.cbCategory.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbCategory.Name = "cbCategory"
        Me.cbCategory.Size = New System.Drawing.Size(218, 22)
        Me.cbCategory.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(348, 151)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 14)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "CATEGORY_S2"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbTitle
        '
        Me.tbTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTitle.Location = New System.Drawing.Point(460, 116)
        Me.tbTitle.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbTitle.Name = "tbTitle"
        Me.tbTitle.Size = New System.Drawing.Size(218, 22)
        Me.tbTitle.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(348, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 14)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "TITLE_S"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bSA
        '
        Me.bSA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bSA.Location = New System.Drawing.Point(261, 325)
        Me.bSA.Name = "bSA"
        Me.bSA.Size = New System.Drawing.Size(139, 29)
        Me.bSA.TabIndex = 29
        Me.bSA.Text = "SA_SE_S"
        Me.bSA.UseVisualStyleBackColor = True
        '
        'bSC
        '
        Me.bSC.Location = New System.Drawing.Point(409, 325)
        Me.bSC.Name = "bSC"
        Me.bSC.Size = New System.Drawing.Size(139, 29)
        Me.bSC.TabIndex = 30
        Me.bSC.Text = "SC_SE_S"
        Me.bSC.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(557, 325)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(139, 29)
        Me.bCancel.TabIndex = 31
        Me.bCancel.Text = "CANCEL"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'gbCI
        '
        Me.gbCI.Controls.Add(Me.tbNickname)
        Me.gbCI.Controls.Add(Me.tbFName)
        Me.gbCI.Controls.Add(Me.Label1)
        Me.gbCI.Controls.Add(Me.Label2)
        Me.gbCI.Controls.Add(Me.tbTitle)
        Me.gbCI.Controls.Add(Me.tbMName)
        Me.gbCI.Controls.Add(Me.Label10)
        Me.gbCI.Controls.Add(Me.Label3)
        Me.gbCI.Controls.Add(Me.cbCategory)
        Me.gbCI.Controls.Add(Me.tbLName)
        Me.gbCI.Controls.Add(Me.Label9)
        Me.gbCI.Controls.Add(Me.Label4)
        Me.gbCI.Controls.Add(Me.cbGender)
        Me.gbCI.Controls.Add(Me.cbFullName)
        Me.gbCI.Controls.Add(Me.Label8)
        Me.gbCI.Controls.Add(Me.Label5)
        Me.gbCI.Controls.Add(Me.tbEmail)
        Me.gbCI.Controls.Add(Me.Label7)
        Me.gbCI.Controls.Add(Me.Label6)
        Me.gbCI.Controls.Add(Me.dtp)
        Me.gbCI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCI.Location = New System.Drawing.Point(9, 9)
        Me.gbCI.Name = "gbCI"
        Me.gbCI.Size = New System.Drawing.Size(687, 178)
        Me.gbCI.TabIndex = 100
        Me.gbCI.TabStop = False
        Me.gbCI.Text = "CON_INFO"
        '
        'gbSS
        '
        Me.gbSS.Controls.Add(Me.bView)
        Me.gbSS.Controls.Add(Me.bBCC)
        Me.gbSS.Controls.Add(Me.bCC)
        Me.gbSS.Controls.Add(Me.tbBCC)
        Me.gbSS.Controls.Add(Me.Label12)
        Me.gbSS.Controls.Add(Me.tbCC)
        Me.gbSS.Controls.Add(Me.Label11)
        Me.gbSS.Controls.Add(Me.cbTemp)
        Me.gbSS.Controls.Add(Me.Label13)
        Me.gbSS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSS.Location = New System.Drawing.Point(9, 196)
        Me.gbSS.Name = "gbSS"
        Me.gbSS.Size = New System.Drawing.Size(687, 120)
        Me.gbSS.TabIndex = 101
        Me.gbSS.TabStop = False
        Me.gbSS.Text = "SEND_SET_B"
        '
        'bView
        '
        Me.bView.AutoSize = True
        Me.bView.FlatAppearance.BorderSize = 0
        Me.bView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bView.Image = CType(resources.GetObject("bView.Image"), System.Drawing.Image)
        Me.bView.Location = New System.Drawing.Point(656, 23)
        Me.bView.Name = "bView"
        Me.bView.Size = New System.Drawing.Size(22, 22)
        Me.bView.TabIndex = 22
        Me.bView.UseVisualStyleBackColor = True
        '
        'bBCC
        '
        Me.bBCC.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBCC.Location = New System.Drawing.Point(656, 85)
        Me.bBCC.Name = "bBCC"
        Me.bBCC.Size = New System.Drawing.Size(22, 22)
        Me.bBCC.TabIndex = 28
        Me.bBCC.Text = "..."
        Me.bBCC.UseVisualStyleBackColor = True
        '
        'bCC
        '
        Me.bCC.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCC.Location = New System.Drawing.Point(656, 54)
        Me.bCC.Name = "bCC"
        Me.bCC.Size = New System.Drawing.Size(22, 22)
        Me.bCC.TabIndex = 25
        Me.bCC.Text = "..."
        Me.bCC.UseVisualStyleBackColor = True
        '
        'tbBCC
        '
        Me.tbBCC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBCC.Location = New System.Drawing.Point(121, 85)
        Me.tbBCC.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbBCC.Name = "tbBCC"
        Me.tbBCC.ReadOnly = True
        Me.tbBCC.Size = New System.Drawing.Size(526, 22)
        Me.tbBCC.TabIndex = 27
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(9, 89)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 14)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "BCC"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbCC
        '
        Me.tbCC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCC.Location = New System.Drawing.Point(121, 54)
        Me.tbCC.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbCC.Name = "tbCC"
        Me.tbCC.ReadOnly = True
        Me.tbCC.Size = New System.Drawing.Size(526, 22)
        Me.tbCC.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(9, 58)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(103, 14)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "CC"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbTemp
        '
        Me.cbTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTemp.FormattingEnabled = True
        Me.cbTemp.Location = New System.Drawing.Point(121, 23)
        Me.cbTemp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbTemp.Name = "cbTemp"
        Me.cbTemp.Size = New System.Drawing.Size(526, 22)
        Me.cbTemp.TabIndex = 21
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(9, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(103, 14)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "USE_TEMP_S"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        'PContactEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(705, 363)
        Me.Controls.Add(Me.gbSS)
        Me.Controls.Add(Me.gbCI)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bSC)
        Me.Controls.Add(Me.bSA)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PContactEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Notitle"
        Me.gbCI.ResumeLayout(False)
        Me.gbCI.PerformLayout()
        Me.gbSS.ResumeLayout(False)
        Me.gbSS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbFName As System.Windows.Forms.TextBox
    Friend WithEvents tbMName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbLName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbFullName As System.Windows.Forms.ComboBox
    Friend WithEvents tbEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents tbNickname As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbGender As System.Windows.Forms.ComboBox
    Friend WithEvents cbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents bSA As System.Windows.Forms.Button
    Friend WithEvents bSC As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents gbCI As System.Windows.Forms.GroupBox
    Friend WithEvents gbSS As System.Windows.Forms.GroupBox
    Friend WithEvents tbBCC As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tbCC As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbTemp As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents bCC As System.Windows.Forms.Button
    Friend WithEvents bBCC As System.Windows.Forms.Button
    Friend WithEvents bView As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip
End Class
