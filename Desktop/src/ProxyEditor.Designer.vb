<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProxyEditor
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
        Me.lS = New System.Windows.Forms.Label()
        Me.tbAddr = New System.Windows.Forms.TextBox()
        Me.lP = New System.Windows.Forms.Label()
        Me.tbPort = New System.Windows.Forms.TextBox()
        Me.cbProtocol = New System.Windows.Forms.ComboBox()
        Me.lPro = New System.Windows.Forms.Label()
        Me.cbAuth = New System.Windows.Forms.CheckBox()
        Me.lUser = New System.Windows.Forms.Label()
        Me.tbUser = New System.Windows.Forms.TextBox()
        Me.lPasswd = New System.Windows.Forms.Label()
        Me.tbPasswd = New System.Windows.Forms.TextBox()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.bSC = New System.Windows.Forms.Button()
        Me.bSA = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lS
        '
        Me.lS.AccessibleDescription = "prs"
        Me.lS.AutoSize = True
        Me.lS.Location = New System.Drawing.Point(9, 13)
        Me.lS.Name = "lS"
        Me.lS.Size = New System.Drawing.Size(57, 15)
        Me.lS.TabIndex = 0
        Me.lS.Text = "服务器(&S)"
        Me.lS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbAddr
        '
        Me.tbAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbAddr.Location = New System.Drawing.Point(99, 10)
        Me.tbAddr.Name = "tbAddr"
        Me.tbAddr.Size = New System.Drawing.Size(130, 23)
        Me.tbAddr.TabIndex = 1
        '
        'lP
        '
        Me.lP.AccessibleDescription = "port_s"
        Me.lP.AutoSize = True
        Me.lP.Location = New System.Drawing.Point(221, 13)
        Me.lP.Name = "lP"
        Me.lP.Size = New System.Drawing.Size(29, 15)
        Me.lP.TabIndex = 2
        Me.lP.Text = "&Port"
        Me.lP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbPort
        '
        Me.tbPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbPort.Location = New System.Drawing.Point(261, 10)
        Me.tbPort.Name = "tbPort"
        Me.tbPort.Size = New System.Drawing.Size(100, 23)
        Me.tbPort.TabIndex = 3
        '
        'cbProtocol
        '
        Me.cbProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbProtocol.FormattingEnabled = True
        Me.cbProtocol.Items.AddRange(New Object() {"Socks5"})
        Me.cbProtocol.Location = New System.Drawing.Point(452, 9)
        Me.cbProtocol.Name = "cbProtocol"
        Me.cbProtocol.Size = New System.Drawing.Size(100, 23)
        Me.cbProtocol.TabIndex = 5
        '
        'lPro
        '
        Me.lPro.AccessibleDescription = "protocol"
        Me.lPro.AutoSize = True
        Me.lPro.Location = New System.Drawing.Point(389, 13)
        Me.lPro.Name = "lPro"
        Me.lPro.Size = New System.Drawing.Size(52, 15)
        Me.lPro.TabIndex = 4
        Me.lPro.Text = "P&rotocol"
        Me.lPro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbAuth
        '
        Me.cbAuth.AccessibleDescription = "ar"
        Me.cbAuth.AutoSize = True
        Me.cbAuth.Location = New System.Drawing.Point(45, 43)
        Me.cbAuth.Name = "cbAuth"
        Me.cbAuth.Size = New System.Drawing.Size(155, 19)
        Me.cbAuth.TabIndex = 6
        Me.cbAuth.Text = "Aut&hentication Required"
        Me.cbAuth.UseVisualStyleBackColor = True
        '
        'lUser
        '
        Me.lUser.AccessibleDescription = "user_s"
        Me.lUser.AutoSize = True
        Me.lUser.Enabled = False
        Me.lUser.Location = New System.Drawing.Point(218, 45)
        Me.lUser.Name = "lUser"
        Me.lUser.Size = New System.Drawing.Size(30, 15)
        Me.lUser.TabIndex = 7
        Me.lUser.Text = "&User"
        Me.lUser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbUser
        '
        Me.tbUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUser.Enabled = False
        Me.tbUser.Location = New System.Drawing.Point(261, 42)
        Me.tbUser.Name = "tbUser"
        Me.tbUser.Size = New System.Drawing.Size(100, 23)
        Me.tbUser.TabIndex = 8
        '
        'lPasswd
        '
        Me.lPasswd.AccessibleDescription = "pass"
        Me.lPasswd.AutoSize = True
        Me.lPasswd.Enabled = False
        Me.lPasswd.Location = New System.Drawing.Point(380, 45)
        Me.lPasswd.Name = "lPasswd"
        Me.lPasswd.Size = New System.Drawing.Size(57, 15)
        Me.lPasswd.TabIndex = 9
        Me.lPasswd.Text = "Pass&word"
        Me.lPasswd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbPasswd
        '
        Me.tbPasswd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbPasswd.Enabled = False
        Me.tbPasswd.Location = New System.Drawing.Point(452, 42)
        Me.tbPasswd.Name = "tbPasswd"
        Me.tbPasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPasswd.Size = New System.Drawing.Size(100, 23)
        Me.tbPasswd.TabIndex = 10
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(452, 84)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(140, 40)
        Me.bCancel.TabIndex = 13
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bSC
        '
        Me.bSC.AccessibleDescription = "save_close"
        Me.bSC.Location = New System.Drawing.Point(333, 84)
        Me.bSC.Name = "bSC"
        Me.bSC.Size = New System.Drawing.Size(140, 40)
        Me.bSC.TabIndex = 12
        Me.bSC.Text = "Save && &Close"
        Me.bSC.UseVisualStyleBackColor = True
        '
        'bSA
        '
        Me.bSA.AccessibleDescription = "save_add"
        Me.bSA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bSA.Location = New System.Drawing.Point(214, 84)
        Me.bSA.Name = "bSA"
        Me.bSA.Size = New System.Drawing.Size(140, 40)
        Me.bSA.TabIndex = 11
        Me.bSA.Text = "Sa&ve && Add"
        Me.bSA.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(-221, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1200, 1)
        Me.Label4.TabIndex = 39
        '
        'ProxyEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(610, 132)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bSC)
        Me.Controls.Add(Me.bSA)
        Me.Controls.Add(Me.cbAuth)
        Me.Controls.Add(Me.cbProtocol)
        Me.Controls.Add(Me.tbPasswd)
        Me.Controls.Add(Me.lPasswd)
        Me.Controls.Add(Me.tbPort)
        Me.Controls.Add(Me.lP)
        Me.Controls.Add(Me.tbUser)
        Me.Controls.Add(Me.lPro)
        Me.Controls.Add(Me.lUser)
        Me.Controls.Add(Me.tbAddr)
        Me.Controls.Add(Me.lS)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProxyEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ProxyEditor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lS As System.Windows.Forms.Label
    Friend WithEvents tbAddr As System.Windows.Forms.TextBox
    Friend WithEvents lP As System.Windows.Forms.Label
    Friend WithEvents tbPort As System.Windows.Forms.TextBox
    Friend WithEvents cbProtocol As System.Windows.Forms.ComboBox
    Friend WithEvents lPro As System.Windows.Forms.Label
    Friend WithEvents cbAuth As System.Windows.Forms.CheckBox
    Friend WithEvents lUser As System.Windows.Forms.Label
    Friend WithEvents tbUser As System.Windows.Forms.TextBox
    Friend WithEvents lPasswd As System.Windows.Forms.Label
    Friend WithEvents tbPasswd As System.Windows.Forms.TextBox
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents bSC As System.Windows.Forms.Button
    Friend WithEvents bSA As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
