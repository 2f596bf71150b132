<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewUpgradeLicense
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lLicenseType = New System.Windows.Forms.Label()
        Me.lLicensed = New System.Windows.Forms.Label()
        Me.lCUName = New System.Windows.Forms.Label()
        Me.bPurchase = New System.Windows.Forms.Button()
        Me.bOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lLicenseType
        '
        Me.lLicenseType.AutoSize = True
        Me.lLicenseType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(18, Byte), Integer))
        Me.lLicenseType.Location = New System.Drawing.Point(12, 12)
        Me.lLicenseType.Name = "lLicenseType"
        Me.lLicenseType.TabIndex = 0
        '
        'lLicensed
        '
        Me.lLicensed.AutoSize = True
        Me.lLicensed.Location = New System.Drawing.Point(12, 40)
        Me.lLicensed.Name = "lLicensed"
        Me.lLicensed.TabIndex = 1
        '
        'lCUName
        '
        Me.lCUName.AutoSize = True
        Me.lCUName.ForeColor = System.Drawing.Color.Blue
        Me.lCUName.Location = New System.Drawing.Point(12, 62)
        Me.lCUName.Name = "lCUName"
        Me.lCUName.TabIndex = 2
        '
        'bPurchase
        '
        Me.bPurchase.Location = New System.Drawing.Point(12, 94)
        Me.bPurchase.Name = "bPurchase"
        Me.bPurchase.Size = New System.Drawing.Size(150, 27)
        Me.bPurchase.TabIndex = 3
        Me.bPurchase.UseVisualStyleBackColor = True
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bOK.Location = New System.Drawing.Point(296, 94)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(66, 27)
        Me.bOK.TabIndex = 4
        Me.bOK.UseVisualStyleBackColor = True
        '
        'ViewUpgradeLicense
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bOK
        Me.ClientSize = New System.Drawing.Size(374, 133)
        Me.Controls.Add(Me.lLicenseType)
        Me.Controls.Add(Me.lLicensed)
        Me.Controls.Add(Me.lCUName)
        Me.Controls.Add(Me.bPurchase)
        Me.Controls.Add(Me.bOK)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ViewUpgradeLicense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lLicenseType As System.Windows.Forms.Label
    Friend WithEvents lLicensed As System.Windows.Forms.Label
    Friend WithEvents lCUName As System.Windows.Forms.Label
    Friend WithEvents bPurchase As System.Windows.Forms.Button
    Friend WithEvents bOK As System.Windows.Forms.Button
End Class
