<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueueLogManager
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
        Me.chTemplate = New System.Windows.Forms.ColumnHeader()
        Me.bViewTemp = New System.Windows.Forms.Button()
        Me.chTypeDate = New System.Windows.Forms.ColumnHeader()
        Me.chState = New System.Windows.Forms.ColumnHeader()
        Me.bResend = New System.Windows.Forms.Button()
        Me.chTimes = New System.Windows.Forms.ColumnHeader()
        Me.chAccount = New System.Windows.Forms.ColumnHeader()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.bViewRecs = New System.Windows.Forms.Button()
        Me.gb = New System.Windows.Forms.GroupBox()
        Me.rbFailure = New System.Windows.Forms.RadioButton()
        Me.rbSuccess = New System.Windows.Forms.RadioButton()
        Me.rbQueue = New System.Windows.Forms.RadioButton()
        Me.rbAll = New System.Windows.Forms.RadioButton()
        Me.dtpT = New System.Windows.Forms.DateTimePicker()
        Me.dtpF = New System.Windows.Forms.DateTimePicker()
        Me.lSep = New System.Windows.Forms.Label()
        Me.lState = New System.Windows.Forms.Label()
        Me.lSD = New System.Windows.Forms.Label()
        Me.chSentTime = New System.Windows.Forms.ColumnHeader()
        Me.chSN = New System.Windows.Forms.ColumnHeader()
        Me.tlv = New TSSFL.UIControl.TListView()
        Me.bDel = New System.Windows.Forms.Button()
        Me.t = New System.Windows.Forms.Timer(Me.components)
        Me.bFR = New System.Windows.Forms.Button()
        Me.gb.SuspendLayout()
        Me.SuspendLayout()
        '
        'chTemplate
        '
        Me.chTemplate.Tag = "ust"
        Me.chTemplate.Text = "Used Template"
        Me.chTemplate.Width = 160
        '
        'bViewTemp
        '
        Me.bViewTemp.AccessibleDescription = "vt"
        Me.bViewTemp.AutoSize = True
        Me.bViewTemp.Location = New System.Drawing.Point(227, 607)
        Me.bViewTemp.Name = "bViewTemp"
        Me.bViewTemp.Size = New System.Drawing.Size(140, 27)
        Me.bViewTemp.TabIndex = 12
        Me.bViewTemp.Text = "テンプレートの表示(&V)"
        Me.bViewTemp.UseVisualStyleBackColor = True
        '
        'chTypeDate
        '
        Me.chTypeDate.Tag = "td"
        Me.chTypeDate.Text = "Type and Date"
        Me.chTypeDate.Width = 236
        '
        'chState
        '
        Me.chState.Tag = "state"
        Me.chState.Text = "State"
        Me.chState.Width = 82
        '
        'bResend
        '
        Me.bResend.AccessibleDescription = "resend"
        Me.bResend.AutoSize = True
        Me.bResend.Location = New System.Drawing.Point(464, 607)
        Me.bResend.Name = "bResend"
        Me.bResend.Size = New System.Drawing.Size(55, 27)
        Me.bResend.TabIndex = 13
        Me.bResend.Text = "&Resend"
        Me.bResend.UseVisualStyleBackColor = True
        '
        'chTimes
        '
        Me.chTimes.Tag = "sts"
        Me.chTimes.Text = "Sent Times"
        Me.chTimes.Width = 110
        '
        'chAccount
        '
        Me.chAccount.Tag = "sma"
        Me.chAccount.Text = "SMTP Account"
        Me.chAccount.Width = 160
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.AutoSize = True
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(920, 607)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(53, 27)
        Me.bCancel.TabIndex = 16
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bViewRecs
        '
        Me.bViewRecs.AccessibleDescription = "view_rec"
        Me.bViewRecs.AutoSize = True
        Me.bViewRecs.Location = New System.Drawing.Point(565, 607)
        Me.bViewRecs.Name = "bViewRecs"
        Me.bViewRecs.Size = New System.Drawing.Size(124, 27)
        Me.bViewRecs.TabIndex = 14
        Me.bViewRecs.Text = "V&isualizar receptores"
        Me.bViewRecs.UseVisualStyleBackColor = True
        '
        'gb
        '
        Me.gb.AccessibleDescription = "fil"
        Me.gb.Controls.Add(Me.rbFailure)
        Me.gb.Controls.Add(Me.rbSuccess)
        Me.gb.Controls.Add(Me.rbQueue)
        Me.gb.Controls.Add(Me.rbAll)
        Me.gb.Controls.Add(Me.dtpT)
        Me.gb.Controls.Add(Me.dtpF)
        Me.gb.Controls.Add(Me.lSep)
        Me.gb.Controls.Add(Me.lState)
        Me.gb.Controls.Add(Me.lSD)
        Me.gb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.gb.Location = New System.Drawing.Point(9, 9)
        Me.gb.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.gb.Name = "gb"
        Me.gb.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.gb.Size = New System.Drawing.Size(964, 56)
        Me.gb.TabIndex = 0
        Me.gb.TabStop = False
        Me.gb.Text = "Filter"
        '
        'rbFailure
        '
        Me.rbFailure.AccessibleDescription = "failure"
        Me.rbFailure.AutoSize = True
        Me.rbFailure.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbFailure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbFailure.Location = New System.Drawing.Point(843, 24)
        Me.rbFailure.Name = "rbFailure"
        Me.rbFailure.Size = New System.Drawing.Size(60, 19)
        Me.rbFailure.TabIndex = 9
        Me.rbFailure.Text = "Failure"
        Me.rbFailure.UseVisualStyleBackColor = True
        '
        'rbSuccess
        '
        Me.rbSuccess.AccessibleDescription = "succ"
        Me.rbSuccess.AutoSize = True
        Me.rbSuccess.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbSuccess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSuccess.Location = New System.Drawing.Point(762, 24)
        Me.rbSuccess.Name = "rbSuccess"
        Me.rbSuccess.Size = New System.Drawing.Size(66, 19)
        Me.rbSuccess.TabIndex = 8
        Me.rbSuccess.Text = "Success"
        Me.rbSuccess.UseVisualStyleBackColor = True
        '
        'rbQueue
        '
        Me.rbQueue.AccessibleDescription = "que"
        Me.rbQueue.AutoSize = True
        Me.rbQueue.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbQueue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbQueue.Location = New System.Drawing.Point(690, 24)
        Me.rbQueue.Name = "rbQueue"
        Me.rbQueue.Size = New System.Drawing.Size(60, 19)
        Me.rbQueue.TabIndex = 7
        Me.rbQueue.Text = "Queue"
        Me.rbQueue.UseVisualStyleBackColor = True
        '
        'rbAll
        '
        Me.rbAll.AccessibleDescription = "all"
        Me.rbAll.AutoSize = True
        Me.rbAll.Checked = True
        Me.rbAll.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbAll.Location = New System.Drawing.Point(641, 24)
        Me.rbAll.Name = "rbAll"
        Me.rbAll.Size = New System.Drawing.Size(39, 19)
        Me.rbAll.TabIndex = 6
        Me.rbAll.TabStop = True
        Me.rbAll.Text = "All"
        Me.rbAll.UseVisualStyleBackColor = True
        '
        'dtpT
        '
        Me.dtpT.CustomFormat = ""
        Me.dtpT.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.dtpT.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.dtpT.Location = New System.Drawing.Point(345, 22)
        Me.dtpT.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpT.Name = "dtpT"
        Me.dtpT.Size = New System.Drawing.Size(236, 22)
        Me.dtpT.TabIndex = 4
        '
        'dtpF
        '
        Me.dtpF.CustomFormat = ""
        Me.dtpF.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.dtpF.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.dtpF.Location = New System.Drawing.Point(82, 22)
        Me.dtpF.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpF.Name = "dtpF"
        Me.dtpF.Size = New System.Drawing.Size(236, 22)
        Me.dtpF.TabIndex = 2
        '
        'lSep
        '
        Me.lSep.AutoSize = True
        Me.lSep.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lSep.Location = New System.Drawing.Point(327, 26)
        Me.lSep.Name = "lSep"
        Me.lSep.Size = New System.Drawing.Size(12, 15)
        Me.lSep.TabIndex = 3
        Me.lSep.Text = "-"
        '
        'lState
        '
        Me.lState.AccessibleDescription = "state"
        Me.lState.AutoSize = True
        Me.lState.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lState.Location = New System.Drawing.Point(594, 26)
        Me.lState.Name = "lState"
        Me.lState.Size = New System.Drawing.Size(33, 15)
        Me.lState.TabIndex = 5
        Me.lState.Text = "State"
        '
        'lSD
        '
        Me.lSD.AccessibleDescription = "sd"
        Me.lSD.AutoSize = True
        Me.lSD.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lSD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lSD.Location = New System.Drawing.Point(9, 26)
        Me.lSD.Name = "lSD"
        Me.lSD.Size = New System.Drawing.Size(57, 15)
        Me.lSD.TabIndex = 1
        Me.lSD.Text = "Sent Date"
        Me.lSD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chSentTime
        '
        Me.chSentTime.Tag = "st"
        Me.chSentTime.Text = "Sent Time"
        Me.chSentTime.Width = 134
        '
        'chSN
        '
        Me.chSN.Tag = "sn"
        Me.chSN.Text = "SN"
        Me.chSN.Width = 53
        '
        'tlv
        '
        Me.tlv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chSN, Me.chSentTime, Me.chAccount, Me.chTemplate, Me.chTypeDate, Me.chState, Me.chTimes})
        Me.tlv.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tlv.FullRowSelect = True
        Me.tlv.GridLines = True
        Me.tlv.HideSelection = False
        Me.tlv.Location = New System.Drawing.Point(9, 74)
        Me.tlv.MultiSelect = False
        Me.tlv.Name = "tlv"
        Me.tlv.Size = New System.Drawing.Size(964, 524)
        Me.tlv.TabIndex = 10
        Me.tlv.UseCompatibleStateImageBehavior = False
        Me.tlv.View = System.Windows.Forms.View.Details
        '
        'bDel
        '
        Me.bDel.AccessibleDescription = "del2"
        Me.bDel.AutoSize = True
        Me.bDel.Location = New System.Drawing.Point(119, 607)
        Me.bDel.Name = "bDel"
        Me.bDel.Size = New System.Drawing.Size(50, 27)
        Me.bDel.TabIndex = 11
        Me.bDel.Text = "&Delete"
        Me.bDel.UseVisualStyleBackColor = True
        '
        't
        '
        Me.t.Enabled = True
        Me.t.Interval = 30000
        '
        'bFR
        '
        Me.bFR.AccessibleDescription = "fail_rea"
        Me.bFR.AutoSize = True
        Me.bFR.Location = New System.Drawing.Point(724, 607)
        Me.bFR.Name = "bFR"
        Me.bFR.Size = New System.Drawing.Size(93, 27)
        Me.bFR.TabIndex = 15
        Me.bFR.Text = "&Failure Reason"
        Me.bFR.UseVisualStyleBackColor = True
        '
        'QueueLogManager
        '
        Me.AccessibleDescription = "qlm"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(982, 642)
        Me.Controls.Add(Me.bFR)
        Me.Controls.Add(Me.bViewTemp)
        Me.Controls.Add(Me.bResend)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bViewRecs)
        Me.Controls.Add(Me.gb)
        Me.Controls.Add(Me.tlv)
        Me.Controls.Add(Me.bDel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "QueueLogManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Queue and Log Manager"
        Me.gb.ResumeLayout(False)
        Me.gb.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chTemplate As ColumnHeader
    Friend WithEvents bViewTemp As Button
    Friend WithEvents chTypeDate As ColumnHeader
    Friend WithEvents chState As ColumnHeader
    Friend WithEvents bResend As Button
    Friend WithEvents chTimes As ColumnHeader
    Friend WithEvents chAccount As ColumnHeader
    Friend WithEvents bCancel As Button
    Friend WithEvents bViewRecs As Button
    Friend WithEvents gb As GroupBox
    Friend WithEvents dtpT As DateTimePicker
    Friend WithEvents dtpF As DateTimePicker
    Friend WithEvents lSep As Label
    Friend WithEvents lSD As Label
    Friend WithEvents chSentTime As ColumnHeader
    Friend WithEvents chSN As ColumnHeader
    Friend WithEvents tlv As TSSFL.UIControl.TListView
    Friend WithEvents bDel As Button
    Friend WithEvents lState As Label
    Friend WithEvents rbAll As RadioButton
    Friend WithEvents rbQueue As RadioButton
    Friend WithEvents rbSuccess As RadioButton
    Friend WithEvents rbFailure As RadioButton
    Friend WithEvents t As System.Windows.Forms.Timer
    Friend WithEvents bFR As Button
End Class
