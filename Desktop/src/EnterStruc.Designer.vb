<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnterStruc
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
        Me.tsc = New System.Windows.Forms.ToolStripContainer()
        Me.tv = New System.Windows.Forms.TreeView()
        Me.ilTV = New System.Windows.Forms.ImageList(Me.components)
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbRename = New System.Windows.Forms.ToolStripButton()
        Me.tsbDel = New System.Windows.Forms.ToolStripButton()
        Me.tsc.ContentPanel.SuspendLayout()
        Me.tsc.TopToolStripPanel.SuspendLayout()
        Me.tsc.SuspendLayout()
        Me.ts.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsc
        '
        '
        'tsc.ContentPanel
        '
        Me.tsc.ContentPanel.Controls.Add(Me.tv)
        Me.tsc.ContentPanel.Size = New System.Drawing.Size(384, 498)
        Me.tsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsc.Location = New System.Drawing.Point(0, 0)
        Me.tsc.Name = "tsc"
        Me.tsc.Size = New System.Drawing.Size(384, 553)
        Me.tsc.TabIndex = 0
        Me.tsc.Text = "ToolStripContainer1"
        '
        'tsc.TopToolStripPanel
        '
        Me.tsc.TopToolStripPanel.Controls.Add(Me.ts)
        '
        'tv
        '
        Me.tv.AccessibleDescription = ""
        Me.tv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tv.HideSelection = False
        Me.tv.ImageIndex = 0
        Me.tv.ImageList = Me.ilTV
        Me.tv.Location = New System.Drawing.Point(0, 0)
        Me.tv.Name = "tv"
        Me.tv.SelectedImageIndex = 0
        Me.tv.Size = New System.Drawing.Size(384, 498)
        Me.tv.TabIndex = 3
        '
        'ilTV
        '
        Me.ilTV.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilTV.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilTV.TransparentColor = System.Drawing.Color.Transparent
        '
        'ts
        '
        Me.ts.Dock = System.Windows.Forms.DockStyle.None
        Me.ts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbRename, Me.tsbDel})
        Me.ts.Location = New System.Drawing.Point(3, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(319, 55)
        Me.ts.TabIndex = 1
        '
        'tsbAdd
        '
        Me.tsbAdd.AccessibleDescription = "add_be"
        Me.tsbAdd.AccessibleName = "add_dept"
        Me.tsbAdd.Image = Global.My.Resources.Resources.add481
        Me.tsbAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(110, 52)
        Me.tsbAdd.Text = "Adicionar"
        Me.tsbAdd.ToolTipText = "Adds a sub department under the selected node <Ctrl+N>."
        '
        'tsbRename
        '
        Me.tsbRename.AccessibleDescription = "rename"
        Me.tsbRename.AccessibleName = "rename_item"
        Me.tsbRename.Image = Global.My.Resources.Resources.rename48
        Me.tsbRename.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbRename.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRename.Name = "tsbRename"
        Me.tsbRename.Size = New System.Drawing.Size(113, 52)
        Me.tsbRename.Text = "Renomear"
        Me.tsbRename.ToolTipText = "Renames the selected item <F2>."
        '
        'tsbDel
        '
        Me.tsbDel.AccessibleDescription = "del"
        Me.tsbDel.AccessibleName = "del_dept"
        Me.tsbDel.Image = Global.My.Resources.Resources.del482
        Me.tsbDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDel.Name = "tsbDel"
        Me.tsbDel.Size = New System.Drawing.Size(93, 52)
        Me.tsbDel.Text = "Excluir"
        Me.tsbDel.ToolTipText = "Deletes the selected department and all its sub departments <Del>."
        '
        'EnterStruc
        '
        Me.AccessibleDescription = "es"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(384, 553)
        Me.Controls.Add(Me.tsc)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EnterStruc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enterprise Structure"
        Me.tsc.ContentPanel.ResumeLayout(False)
        Me.tsc.TopToolStripPanel.ResumeLayout(False)
        Me.tsc.TopToolStripPanel.PerformLayout()
        Me.tsc.ResumeLayout(False)
        Me.tsc.PerformLayout()
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tsc As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRename As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tv As System.Windows.Forms.TreeView
    Friend WithEvents ilTV As System.Windows.Forms.ImageList
End Class
