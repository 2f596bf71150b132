<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectCard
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
        Me.wbCards = New System.Windows.Forms.WebBrowser
        Me.bOK = New System.Windows.Forms.Button
        Me.bCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'wbCards
        '
        Me.wbCards.Location = New System.Drawing.Point(9, 9)
        Me.wbCards.MinimumSize = New System.Drawing.Size(23, 22)
        Me.wbCards.Name = "wbCards"
        Me.wbCards.Size = New System.Drawing.Size(997, 478)
        Me.wbCards.TabIndex = 0
        Me.wbCards.Url = New System.Uri("", System.UriKind.Relative)
        '
        'bOK
        '
        Me.bOK.AccessibleDescription = "ok"
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bOK.Enabled = False
        Me.bOK.Location = New System.Drawing.Point(811, 496)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(93, 27)
        Me.bOK.TabIndex = 7
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(913, 496)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(93, 27)
        Me.bCancel.TabIndex = 8
        Me.bCancel.Text = "キャンセル"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'SelectCard
        '
        Me.AcceptButton = Me.bOK
        Me.AccessibleDescription = "sel_card"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(1018, 534)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.wbCards)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Greeting Card"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wbCards As System.Windows.Forms.WebBrowser
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
End Class
