<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiUpdate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.gbSS = New System.Windows.Forms.GroupBox()
        Me.bSaveTemp = New System.Windows.Forms.Button()
        Me.bSaveBCC = New System.Windows.Forms.Button()
        Me.bSaveCC = New System.Windows.Forms.Button()
        Me.bView = New System.Windows.Forms.Button()
        Me.bBCC = New System.Windows.Forms.Button()
        Me.bCC = New System.Windows.Forms.Button()
        Me.tbBCC = New System.Windows.Forms.TextBox()
        Me.lBCC = New System.Windows.Forms.Label()
        Me.tbCC = New System.Windows.Forms.TextBox()
        Me.lCC = New System.Windows.Forms.Label()
        Me.cbTemp = New System.Windows.Forms.ComboBox()
        Me.lTemp = New System.Windows.Forms.Label()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.bCancel = New System.Windows.Forms.Button()
        Me.gbSS.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbSS
        '
        Me.gbSS.AccessibleDescription = "birth_set"
        Me.gbSS.Controls.Add(Me.bSaveTemp)
        Me.gbSS.Controls.Add(Me.bSaveBCC)
        Me.gbSS.Controls.Add(Me.bSaveCC)
        Me.gbSS.Controls.Add(Me.bView)
        Me.gbSS.Controls.Add(Me.bBCC)
        Me.gbSS.Controls.Add(Me.bCC)
        Me.gbSS.Controls.Add(Me.tbBCC)
        Me.gbSS.Controls.Add(Me.lBCC)
        Me.gbSS.Controls.Add(Me.tbCC)
        Me.gbSS.Controls.Add(Me.lCC)
        Me.gbSS.Controls.Add(Me.cbTemp)
        Me.gbSS.Controls.Add(Me.lTemp)
        Me.gbSS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.gbSS.Location = New System.Drawing.Point(9, 9)
        Me.gbSS.Name = "gbSS"
        Me.gbSS.Size = New System.Drawing.Size(568, 187)
        Me.gbSS.TabIndex = 101
        Me.gbSS.TabStop = False
        Me.gbSS.Text = "Sending Settings for Birthday Greeting"
        '
        'bSaveTemp
        '
        Me.bSaveTemp.AccessibleName = "save"
        Me.bSaveTemp.AutoSize = True
        Me.bSaveTemp.FlatAppearance.BorderSize = 0
        Me.bSaveTemp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bSaveTemp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSaveTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bSaveTemp.Image = Global.My.Resources.Resources.save16
        Me.bSaveTemp.Location = New System.Drawing.Point(539, 20)
        Me.bSaveTemp.Name = "bSaveTemp"
        Me.bSaveTemp.Size = New System.Drawing.Size(22, 22)
        Me.bSaveTemp.TabIndex = 32
        Me.tt.SetToolTip(Me.bSaveTemp, "Views this eMail template.")
        Me.bSaveTemp.UseVisualStyleBackColor = True
        '
        'bSaveBCC
        '
        Me.bSaveBCC.AccessibleName = "save"
        Me.bSaveBCC.AutoSize = True
        Me.bSaveBCC.FlatAppearance.BorderSize = 0
        Me.bSaveBCC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bSaveBCC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSaveBCC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bSaveBCC.Image = Global.My.Resources.Resources.save16
        Me.bSaveBCC.Location = New System.Drawing.Point(511, 119)
        Me.bSaveBCC.Name = "bSaveBCC"
        Me.bSaveBCC.Size = New System.Drawing.Size(22, 22)
        Me.bSaveBCC.TabIndex = 31
        Me.tt.SetToolTip(Me.bSaveBCC, "Views this eMail template.")
        Me.bSaveBCC.UseVisualStyleBackColor = True
        '
        'bSaveCC
        '
        Me.bSaveCC.AccessibleName = "save"
        Me.bSaveCC.AutoSize = True
        Me.bSaveCC.FlatAppearance.BorderSize = 0
        Me.bSaveCC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bSaveCC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSaveCC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bSaveCC.Image = Global.My.Resources.Resources.save16
        Me.bSaveCC.Location = New System.Drawing.Point(511, 52)
        Me.bSaveCC.Name = "bSaveCC"
        Me.bSaveCC.Size = New System.Drawing.Size(22, 22)
        Me.bSaveCC.TabIndex = 30
        Me.tt.SetToolTip(Me.bSaveCC, "Views this eMail template.")
        Me.bSaveCC.UseVisualStyleBackColor = True
        '
        'bView
        '
        Me.bView.AccessibleName = "view_temp"
        Me.bView.AutoSize = True
        Me.bView.FlatAppearance.BorderSize = 0
        Me.bView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bView.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bView.Image = Global.My.Resources.Resources.preview16
        Me.bView.Location = New System.Drawing.Point(511, 20)
        Me.bView.Name = "bView"
        Me.bView.Size = New System.Drawing.Size(22, 22)
        Me.bView.TabIndex = 23
        Me.tt.SetToolTip(Me.bView, "Views this eMail template.")
        Me.bView.UseVisualStyleBackColor = True
        '
        'bBCC
        '
        Me.bBCC.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Bold)
        Me.bBCC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bBCC.Location = New System.Drawing.Point(80, 143)
        Me.bBCC.Name = "bBCC"
        Me.bBCC.Size = New System.Drawing.Size(22, 22)
        Me.bBCC.TabIndex = 29
        Me.bBCC.Text = "..."
        Me.bBCC.UseVisualStyleBackColor = True
        '
        'bCC
        '
        Me.bCC.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Bold)
        Me.bCC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bCC.Location = New System.Drawing.Point(80, 76)
        Me.bCC.Name = "bCC"
        Me.bCC.Size = New System.Drawing.Size(22, 22)
        Me.bCC.TabIndex = 26
        Me.bCC.Text = "..."
        Me.bCC.UseVisualStyleBackColor = True
        '
        'tbBCC
        '
        Me.tbBCC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbBCC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBCC.Location = New System.Drawing.Point(111, 119)
        Me.tbBCC.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbBCC.MaxLength = 3276700
        Me.tbBCC.Multiline = True
        Me.tbBCC.Name = "tbBCC"
        Me.tbBCC.ReadOnly = True
        Me.tbBCC.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbBCC.Size = New System.Drawing.Size(395, 58)
        Me.tbBCC.TabIndex = 28
        '
        'lBCC
        '
        Me.lBCC.AccessibleDescription = "bcc"
        Me.lBCC.AutoSize = True
        Me.lBCC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lBCC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lBCC.Location = New System.Drawing.Point(9, 119)
        Me.lBCC.Name = "lBCC"
        Me.lBCC.Size = New System.Drawing.Size(30, 15)
        Me.lBCC.TabIndex = 27
        Me.lBCC.Text = "BCC"
        Me.lBCC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbCC
        '
        Me.tbCC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbCC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCC.Location = New System.Drawing.Point(111, 52)
        Me.tbCC.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbCC.MaxLength = 3276700
        Me.tbCC.Multiline = True
        Me.tbCC.Name = "tbCC"
        Me.tbCC.ReadOnly = True
        Me.tbCC.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbCC.Size = New System.Drawing.Size(395, 58)
        Me.tbCC.TabIndex = 25
        '
        'lCC
        '
        Me.lCC.AccessibleDescription = "cc"
        Me.lCC.AutoSize = True
        Me.lCC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lCC.Location = New System.Drawing.Point(9, 52)
        Me.lCC.Name = "lCC"
        Me.lCC.Size = New System.Drawing.Size(23, 15)
        Me.lCC.TabIndex = 24
        Me.lCC.Text = "CC"
        Me.lCC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbTemp
        '
        Me.cbTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTemp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTemp.FormattingEnabled = True
        Me.cbTemp.Location = New System.Drawing.Point(111, 20)
        Me.cbTemp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbTemp.Name = "cbTemp"
        Me.cbTemp.Size = New System.Drawing.Size(395, 23)
        Me.cbTemp.TabIndex = 22
        '
        'lTemp
        '
        Me.lTemp.AccessibleDescription = "use_temp1"
        Me.lTemp.AutoSize = True
        Me.lTemp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lTemp.Location = New System.Drawing.Point(9, 24)
        Me.lTemp.Name = "lTemp"
        Me.lTemp.Size = New System.Drawing.Size(84, 15)
        Me.lTemp.TabIndex = 21
        Me.lTemp.Text = "Uses &Template"
        Me.lTemp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(509, 9699)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(11, 11)
        Me.bCancel.TabIndex = 102
        Me.bCancel.Text = "Button1"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'MultiUpdate
        '
        Me.AccessibleDescription = "mupdate_t"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(589, 208)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.gbSS)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MultiUpdate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Notitle"
        Me.gbSS.ResumeLayout(False)
        Me.gbSS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbSS As System.Windows.Forms.GroupBox
    Friend WithEvents tbBCC As System.Windows.Forms.TextBox
    Friend WithEvents lBCC As System.Windows.Forms.Label
    Friend WithEvents tbCC As System.Windows.Forms.TextBox
    Friend WithEvents lCC As System.Windows.Forms.Label
    Friend WithEvents cbTemp As System.Windows.Forms.ComboBox
    Friend WithEvents lTemp As System.Windows.Forms.Label
    Friend WithEvents bCC As System.Windows.Forms.Button
    Friend WithEvents bBCC As System.Windows.Forms.Button
    Friend WithEvents bView As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents bSaveTemp As System.Windows.Forms.Button
    Friend WithEvents bSaveBCC As System.Windows.Forms.Button
    Friend WithEvents bSaveCC As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
End Class
