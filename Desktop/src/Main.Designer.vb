<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.tsbContacts = New System.Windows.Forms.ToolStripButton()
        Me.tsbEmps = New System.Windows.Forms.ToolStripButton()
        Me.tsbFests = New System.Windows.Forms.ToolStripButton()
        Me.tsbTemps = New System.Windows.Forms.ToolStripButton()
        Me.tsbMacros = New System.Windows.Forms.ToolStripButton()
        Me.tsbLog = New System.Windows.Forms.ToolStripButton()
        Me.tsbOptions = New System.Windows.Forms.ToolStripButton()
        Me.tsbLicense = New System.Windows.Forms.ToolStripButton()
        Me.tsbUpdate = New System.Windows.Forms.ToolStripButton()
        Me.tsbAbout = New System.Windows.Forms.ToolStripButton()
        Me.lLT = New System.Windows.Forms.LinkLabel()
        Me.ts.SuspendLayout()
        Me.SuspendLayout()
        '
        'ts
        '
        Me.ts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbContacts, Me.tsbEmps, Me.tsbFests, Me.tsbTemps, Me.tsbMacros, Me.tsbLog, Me.tsbOptions, Me.tsbLicense, Me.tsbUpdate, Me.tsbAbout})
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(760, 71)
        Me.ts.TabIndex = 0
        '
        'tsbContacts
        '
        Me.tsbContacts.Image = Global.My.Resources.Resources.persons48
        Me.tsbContacts.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbContacts.Name = "tsbContacts"
        Me.tsbContacts.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbEmps
        '
        Me.tsbEmps.Image = Global.My.Resources.Resources.structure48
        Me.tsbEmps.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbEmps.Name = "tsbEmps"
        Me.tsbEmps.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbFests
        '
        Me.tsbFests.Image = Global.My.Resources.Resources.festivals48
        Me.tsbFests.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbFests.Name = "tsbFests"
        Me.tsbFests.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbTemps
        '
        Me.tsbTemps.Image = Global.My.Resources.Resources.emails48
        Me.tsbTemps.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbTemps.Name = "tsbTemps"
        Me.tsbTemps.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbMacros
        '
        Me.tsbMacros.Image = Global.My.Resources.Resources.symbolitem16
        Me.tsbMacros.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMacros.Name = "tsbMacros"
        Me.tsbMacros.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbLog
        '
        Me.tsbLog.Image = Global.My.Resources.Resources.logs48
        Me.tsbLog.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbLog.Name = "tsbLog"
        Me.tsbLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbOptions
        '
        Me.tsbOptions.Image = Global.My.Resources.Resources.options48
        Me.tsbOptions.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbOptions.Name = "tsbOptions"
        Me.tsbOptions.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbLicense
        '
        Me.tsbLicense.Image = Global.My.Resources.Resources.license48
        Me.tsbLicense.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbLicense.Name = "tsbLicense"
        Me.tsbLicense.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbUpdate
        '
        Me.tsbUpdate.Image = Global.My.Resources.Resources.run16
        Me.tsbUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbUpdate.Name = "tsbUpdate"
        Me.tsbUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbAbout
        '
        Me.tsbAbout.Image = Global.My.Resources.Resources.logo
        Me.tsbAbout.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAbout.Name = "tsbAbout"
        Me.tsbAbout.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lLT
        '
        Me.lLT.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lLT.Location = New System.Drawing.Point(0, 96)
        Me.lLT.Name = "lLT"
        Me.lLT.Size = New System.Drawing.Size(760, 24)
        Me.lLT.TabIndex = 1
        Me.lLT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 120)
        Me.Controls.Add(Me.lLT)
        Me.Controls.Add(Me.ts)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbContacts As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEmps As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFests As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbTemps As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMacros As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLog As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbOptions As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLicense As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents lLT As System.Windows.Forms.LinkLabel
End Class
