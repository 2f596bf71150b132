<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MacroEditor
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.l1 = New System.Windows.Forms.Label
        Me.l2 = New System.Windows.Forms.Label
        Me.l3 = New System.Windows.Forms.Label
        Me.tbName = New System.Windows.Forms.TextBox
        Me.tbText = New System.Windows.Forms.TextBox
        Me.cbCate = New System.Windows.Forms.ComboBox
        Me.bSC = New System.Windows.Forms.Button
        Me.bSA = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'l1
        '
        Me.l1.AccessibleDescription = "macn"
        Me.l1.AutoSize = True
        Me.l1.Location = New System.Drawing.Point(9, 13)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(76, 15)
        Me.l1.TabIndex = 0
        Me.l1.Text = "Macro &Name"
        Me.l1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'l2
        '
        Me.l2.AccessibleDescription = "atext"
        Me.l2.AutoSize = True
        Me.l2.Location = New System.Drawing.Point(9, 45)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(70, 15)
        Me.l2.TabIndex = 2
        Me.l2.Text = "實際文本(&T)"
        Me.l2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'l3
        '
        Me.l3.AccessibleDescription = "cate"
        Me.l3.AutoSize = True
        Me.l3.Location = New System.Drawing.Point(9, 77)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(55, 15)
        Me.l3.TabIndex = 4
        Me.l3.Text = "Cate&gory"
        Me.l3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbName
        '
        Me.tbName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbName.Location = New System.Drawing.Point(104, 9)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(240, 23)
        Me.tbName.TabIndex = 1
        '
        'tbText
        '
        Me.tbText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbText.Location = New System.Drawing.Point(104, 41)
        Me.tbText.Name = "tbText"
        Me.tbText.Size = New System.Drawing.Size(240, 23)
        Me.tbText.TabIndex = 3
        '
        'cbCate
        '
        Me.cbCate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCate.FormattingEnabled = True
        Me.cbCate.Location = New System.Drawing.Point(104, 73)
        Me.cbCate.Name = "cbCate"
        Me.cbCate.Size = New System.Drawing.Size(240, 23)
        Me.cbCate.TabIndex = 5
        '
        'bSC
        '
        Me.bSC.AccessibleDescription = "save_close"
        Me.bSC.Location = New System.Drawing.Point(129, 116)
        Me.bSC.Name = "bSC"
        Me.bSC.Size = New System.Drawing.Size(120, 40)
        Me.bSC.TabIndex = 7
        Me.bSC.Text = "Save && &Close"
        Me.bSC.UseVisualStyleBackColor = True
        '
        'bSA
        '
        Me.bSA.AccessibleDescription = "save_add"
        Me.bSA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bSA.Location = New System.Drawing.Point(9, 116)
        Me.bSA.Name = "bSA"
        Me.bSA.Size = New System.Drawing.Size(140, 40)
        Me.bSA.TabIndex = 6
        Me.bSA.Text = "存儲並增加(&V)"
        Me.bSA.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(249, 116)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 40)
        Me.bCancel.TabIndex = 8
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(-332, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1000, 1)
        Me.Label4.TabIndex = 34
        '
        'MacroEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(332, 164)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bSC)
        Me.Controls.Add(Me.bSA)
        Me.Controls.Add(Me.cbCate)
        Me.Controls.Add(Me.tbText)
        Me.Controls.Add(Me.tbName)
        Me.Controls.Add(Me.l3)
        Me.Controls.Add(Me.l2)
        Me.Controls.Add(Me.l1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MacroEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Macro Editor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents l1 As System.Windows.Forms.Label
    Friend WithEvents l2 As System.Windows.Forms.Label
    Friend WithEvents l3 As System.Windows.Forms.Label
    Friend WithEvents tbName As System.Windows.Forms.TextBox
    Friend WithEvents tbText As System.Windows.Forms.TextBox
    Friend WithEvents cbCate As System.Windows.Forms.ComboBox
    Friend WithEvents bSC As System.Windows.Forms.Button
    Friend WithEvents bSA As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
