<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Me.components = New System.ComponentModel.Container()
        Me.pbProdLogo = New System.Windows.Forms.PictureBox()
        Me.pbCompLogo = New System.Windows.Forms.PictureBox()
        Me.p = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.bOK = New System.Windows.Forms.Button()
        Me.lCUName = New System.Windows.Forms.Label()
        Me.lLicensed = New System.Windows.Forms.Label()
        Me.lCopyright = New System.Windows.Forms.Label()
        Me.lVer = New System.Windows.Forms.Label()
        Me.lMember = New System.Windows.Forms.Label()
        Me.lLicenseType = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.pbProdLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCompLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.p.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbProdLogo
        '
        Me.pbProdLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbProdLogo.Image = Global.My.Resources.Resources.logo_128
        Me.pbProdLogo.Location = New System.Drawing.Point(0, 0)
        Me.pbProdLogo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.pbProdLogo.Name = "pbProdLogo"
        Me.pbProdLogo.Size = New System.Drawing.Size(128, 128)
        Me.pbProdLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbProdLogo.TabIndex = 0
        Me.pbProdLogo.TabStop = False
        '
        'pbCompLogo
        '
        Me.pbCompLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbCompLogo.Image = Global.My.Resources.Resources.tsslogo
        Me.pbCompLogo.Location = New System.Drawing.Point(410, 1)
        Me.pbCompLogo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.pbCompLogo.Name = "pbCompLogo"
        Me.pbCompLogo.Size = New System.Drawing.Size(132, 60)
        Me.pbCompLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbCompLogo.TabIndex = 1
        Me.pbCompLogo.TabStop = False
        Me.tt.SetToolTip(Me.pbCompLogo, "Visits our homepage.")
        '
        'p
        '
        Me.p.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p.Controls.Add(Me.Label2)
        Me.p.Controls.Add(Me.bOK)
        Me.p.Controls.Add(Me.lCUName)
        Me.p.Controls.Add(Me.lLicensed)
        Me.p.Controls.Add(Me.lCopyright)
        Me.p.Controls.Add(Me.lVer)
        Me.p.Controls.Add(Me.lMember)
        Me.p.Controls.Add(Me.lLicenseType)
        Me.p.Controls.Add(Me.Label1)
        Me.p.Controls.Add(Me.pbCompLogo)
        Me.p.Controls.Add(Me.pbProdLogo)
        Me.p.Location = New System.Drawing.Point(9, 9)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(556, 188)
        Me.p.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(-1, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(600, 1)
        Me.Label2.TabIndex = 10
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bOK.Location = New System.Drawing.Point(481, 145)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(66, 27)
        Me.bOK.TabIndex = 8
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'lCUName
        '
        Me.lCUName.AutoSize = True
        Me.lCUName.ForeColor = System.Drawing.Color.Blue
        Me.lCUName.Location = New System.Drawing.Point(9, 163)
        Me.lCUName.Name = "lCUName"
        Me.lCUName.Size = New System.Drawing.Size(0, 15)
        Me.lCUName.TabIndex = 7
        '
        'lLicensed
        '
        Me.lLicensed.AutoSize = True
        Me.lLicensed.Location = New System.Drawing.Point(9, 139)
        Me.lLicensed.Name = "lLicensed"
        Me.lLicensed.Size = New System.Drawing.Size(145, 15)
        Me.lLicensed.TabIndex = 4
        Me.lLicensed.Text = "This product is licensed to"
        '
        'lCopyright
        '
        Me.lCopyright.AutoSize = True
        Me.lCopyright.Location = New System.Drawing.Point(137, 105)
        Me.lCopyright.Name = "lCopyright"
        Me.lCopyright.Size = New System.Drawing.Size(74, 15)
        Me.lCopyright.TabIndex = 5
        Me.lCopyright.Text = "Copyright @"
        '
        'lVer
        '
        Me.lVer.AutoSize = True
        Me.lVer.Location = New System.Drawing.Point(137, 81)
        Me.lVer.Name = "lVer"
        Me.lVer.Size = New System.Drawing.Size(60, 15)
        Me.lVer.TabIndex = 4
        Me.lVer.Text = "Version @"
        '
        'lMember
        '
        Me.lMember.AutoSize = True
        Me.lMember.Location = New System.Drawing.Point(137, 57)
        Me.lMember.Name = "lMember"
        Me.lMember.Size = New System.Drawing.Size(225, 15)
        Me.lMember.TabIndex = 4
        Me.lMember.Text = "Member of ZaldaNor Software Mail Solution"
        '
        'lLicenseType
        '
        Me.lLicenseType.AutoSize = True
        Me.lLicenseType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(18, Byte), Integer))
        Me.lLicenseType.Location = New System.Drawing.Point(137, 33)
        Me.lLicenseType.Name = "lLicenseType"
        Me.lLicenseType.Size = New System.Drawing.Size(71, 15)
        Me.lLicenseType.TabIndex = 3
        Me.lLicenseType.Text = "Free License"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(137, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(194, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Auto Mail Sender™ Birthday Edition"
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        'About
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bOK
        Me.ClientSize = New System.Drawing.Size(574, 204)
        Me.Controls.Add(Me.p)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Auto Mail Sender™ Birthday Edition"
        CType(Me.pbProdLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCompLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.p.ResumeLayout(False)
        Me.p.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pbProdLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pbCompLogo As System.Windows.Forms.PictureBox
    Friend WithEvents p As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lLicenseType As System.Windows.Forms.Label
    Friend WithEvents lVer As System.Windows.Forms.Label
    Friend WithEvents lMember As System.Windows.Forms.Label
    Friend WithEvents lCopyright As System.Windows.Forms.Label
    Friend WithEvents lCUName As System.Windows.Forms.Label
    Friend WithEvents lLicensed As System.Windows.Forms.Label
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
