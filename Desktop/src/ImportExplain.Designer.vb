<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportExplain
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
        Me.tbRF = New System.Windows.Forms.TextBox()
        Me.tbOF = New System.Windows.Forms.TextBox()
        Me.tbOR = New System.Windows.Forms.TextBox()
        Me.tbSU = New System.Windows.Forms.TextBox()
        Me.lRF = New System.Windows.Forms.Label()
        Me.lOF = New System.Windows.Forms.Label()
        Me.lOR = New System.Windows.Forms.Label()
        Me.lSU = New System.Windows.Forms.Label()
        Me.bContinue = New System.Windows.Forms.Button()
        Me.bExample = New System.Windows.Forms.Button()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tbRF
        '
        Me.tbRF.AccessibleDescription = "rfe"
        Me.tbRF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbRF.Location = New System.Drawing.Point(9, 34)
        Me.tbRF.Multiline = True
        Me.tbRF.Name = "tbRF"
        Me.tbRF.ReadOnly = True
        Me.tbRF.Size = New System.Drawing.Size(317, 240)
        Me.tbRF.TabIndex = 1
        Me.tbRF.TabStop = False
        '
        'tbOF
        '
        Me.tbOF.BackColor = System.Drawing.SystemColors.Control
        Me.tbOF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbOF.Location = New System.Drawing.Point(335, 34)
        Me.tbOF.Multiline = True
        Me.tbOF.Name = "tbOF"
        Me.tbOF.ReadOnly = True
        Me.tbOF.Size = New System.Drawing.Size(317, 240)
        Me.tbOF.TabIndex = 3
        Me.tbOF.TabStop = False
        '
        'tbOR
        '
        Me.tbOR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbOR.Location = New System.Drawing.Point(9, 308)
        Me.tbOR.Multiline = True
        Me.tbOR.Name = "tbOR"
        Me.tbOR.ReadOnly = True
        Me.tbOR.Size = New System.Drawing.Size(317, 231)
        Me.tbOR.TabIndex = 5
        Me.tbOR.TabStop = False
        '
        'tbSU
        '
        Me.tbSU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbSU.Location = New System.Drawing.Point(335, 308)
        Me.tbSU.Multiline = True
        Me.tbSU.Name = "tbSU"
        Me.tbSU.ReadOnly = True
        Me.tbSU.Size = New System.Drawing.Size(317, 231)
        Me.tbSU.TabIndex = 7
        Me.tbSU.TabStop = False
        '
        'lRF
        '
        Me.lRF.AccessibleDescription = "rf"
        Me.lRF.AutoSize = True
        Me.lRF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lRF.Location = New System.Drawing.Point(9, 9)
        Me.lRF.Name = "lRF"
        Me.lRF.Size = New System.Drawing.Size(87, 15)
        Me.lRF.TabIndex = 0
        Me.lRF.Text = "Required Fields"
        '
        'lOF
        '
        Me.lOF.AccessibleDescription = "of"
        Me.lOF.AutoSize = True
        Me.lOF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lOF.Location = New System.Drawing.Point(335, 10)
        Me.lOF.Name = "lOF"
        Me.lOF.Size = New System.Drawing.Size(86, 15)
        Me.lOF.TabIndex = 2
        Me.lOF.Text = "Optional Fields"
        '
        'lOR
        '
        Me.lOR.AccessibleDescription = "nof"
        Me.lOR.AutoSize = True
        Me.lOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lOR.Location = New System.Drawing.Point(9, 283)
        Me.lOR.Name = "lOR"
        Me.lOR.Size = New System.Drawing.Size(133, 15)
        Me.lOR.TabIndex = 4
        Me.lOR.Text = "Number/Order of Fields"
        '
        'lSU
        '
        Me.lSU.AccessibleDescription = "sug"
        Me.lSU.AutoSize = True
        Me.lSU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lSU.Location = New System.Drawing.Point(335, 283)
        Me.lSU.Name = "lSU"
        Me.lSU.Size = New System.Drawing.Size(66, 15)
        Me.lSU.TabIndex = 6
        Me.lSU.Text = "Suggestion"
        '
        'bContinue
        '
        Me.bContinue.AccessibleDescription = "cont"
        Me.bContinue.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bContinue.Location = New System.Drawing.Point(457, 548)
        Me.bContinue.Name = "bContinue"
        Me.bContinue.Size = New System.Drawing.Size(93, 27)
        Me.bContinue.TabIndex = 8
        Me.bContinue.Text = "Continue"
        Me.bContinue.UseVisualStyleBackColor = True
        '
        'bExample
        '
        Me.bExample.AccessibleDescription = "exmp"
        Me.bExample.AutoSize = True
        Me.bExample.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bExample.Location = New System.Drawing.Point(355, 548)
        Me.bExample.Name = "bExample"
        Me.bExample.Size = New System.Drawing.Size(93, 27)
        Me.bExample.TabIndex = 9
        Me.bExample.Text = "&Example"
        Me.bExample.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(559, 548)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(93, 27)
        Me.bCancel.TabIndex = 10
        Me.bCancel.Text = "キャンセル"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'ImportExplain
        '
        Me.AcceptButton = Me.bContinue
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(662, 583)
        Me.Controls.Add(Me.tbOR)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bExample)
        Me.Controls.Add(Me.bContinue)
        Me.Controls.Add(Me.lSU)
        Me.Controls.Add(Me.lOR)
        Me.Controls.Add(Me.lOF)
        Me.Controls.Add(Me.lRF)
        Me.Controls.Add(Me.tbSU)
        Me.Controls.Add(Me.tbOF)
        Me.Controls.Add(Me.tbRF)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImportExplain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "The Explanation of Importing Contacts"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbRF As System.Windows.Forms.TextBox
    Friend WithEvents tbOF As System.Windows.Forms.TextBox
    Friend WithEvents tbOR As System.Windows.Forms.TextBox
    Friend WithEvents tbSU As System.Windows.Forms.TextBox
    Friend WithEvents lRF As System.Windows.Forms.Label
    Friend WithEvents lOF As System.Windows.Forms.Label
    Friend WithEvents lOR As System.Windows.Forms.Label
    Friend WithEvents lSU As System.Windows.Forms.Label
    Friend WithEvents bContinue As System.Windows.Forms.Button
    Friend WithEvents bExample As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
End Class
