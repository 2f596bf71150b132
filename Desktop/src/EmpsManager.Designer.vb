<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpsManager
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
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.tsbStructure = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbMUpdate = New System.Windows.Forms.ToolStripButton()
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsbDel = New System.Windows.Forms.ToolStripButton()
        Me.tsbMoveTo = New System.Windows.Forms.ToolStripButton()
        Me.zalvinia1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.tsbExport = New System.Windows.Forms.ToolStripButton()
        Me.zalvinia2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAll = New System.Windows.Forms.ToolStripButton()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsc = New System.Windows.Forms.ToolStripContainer()
        Me.sc = New System.Windows.Forms.SplitContainer()
        Me.tv = New System.Windows.Forms.TreeView()
        Me.ilTV = New System.Windows.Forms.ImageList(Me.components)
        Me.tlv = New TSSFL.UIControl.TListView()
        Me.chFullName = New System.Windows.Forms.ColumnHeader()
        Me.chEmail = New System.Windows.Forms.ColumnHeader()
        Me.chBirthday = New System.Windows.Forms.ColumnHeader()
        Me.chAge = New System.Windows.Forms.ColumnHeader()
        Me.chNickname = New System.Windows.Forms.ColumnHeader()
        Me.chTitle = New System.Windows.Forms.ColumnHeader()
        Me.chGender = New System.Windows.Forms.ColumnHeader()
        Me.chDept = New System.Windows.Forms.ColumnHeader()
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMoveTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.lProgress = New System.Windows.Forms.Label()
        Me.ts.SuspendLayout()
        Me.tsc.ContentPanel.SuspendLayout()
        Me.tsc.TopToolStripPanel.SuspendLayout()
        Me.tsc.SuspendLayout()
        Me.sc.Panel1.SuspendLayout()
        Me.sc.Panel2.SuspendLayout()
        Me.sc.SuspendLayout()
        Me.cms.SuspendLayout()
        Me.SuspendLayout()
        '
        'ts
        '
        Me.ts.Dock = System.Windows.Forms.DockStyle.None
        Me.ts.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbStructure, Me.ToolStripSeparator1, Me.tsbAdd, Me.tsbEdit, Me.tsbMUpdate, Me.tsbCopy, Me.tsbDel, Me.tsbMoveTo, Me.zalvinia1, Me.tsbImport, Me.tsbExport, Me.zalvinia2, Me.tsbAll, Me.tsbSearch})
        Me.ts.Location = New System.Drawing.Point(3, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(1041, 55)
        Me.ts.TabIndex = 6
        '
        'tsbStructure
        '
        Me.tsbStructure.AccessibleDescription = "es"
        Me.tsbStructure.AccessibleName = "mes"
        Me.tsbStructure.Image = Global.My.Resources.Resources.structure48
        Me.tsbStructure.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbStructure.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStructure.Name = "tsbStructure"
        Me.tsbStructure.Size = New System.Drawing.Size(161, 52)
        Me.tsbStructure.Text = "Enterprise structure"
        Me.tsbStructure.ToolTipText = "Manages enterprise structure."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'tsbAdd
        '
        Me.tsbAdd.AccessibleDescription = "add_be"
        Me.tsbAdd.AccessibleName = "add_be_tip"
        Me.tsbAdd.Image = Global.My.Resources.Resources.add48
        Me.tsbAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(81, 52)
        Me.tsbAdd.Text = "Add"
        Me.tsbAdd.ToolTipText = "Adds a new employee <Ctrl+N>."
        '
        'tsbEdit
        '
        Me.tsbEdit.AccessibleDescription = "edit"
        Me.tsbEdit.AccessibleName = "edit_tip"
        Me.tsbEdit.Image = Global.My.Resources.Resources.edit481
        Me.tsbEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(79, 52)
        Me.tsbEdit.Text = "Edit"
        Me.tsbEdit.ToolTipText = "Edits the selected employee <Ctrl+E or double-click>."
        '
        'tsbMUpdate
        '
        Me.tsbMUpdate.AccessibleDescription = "mupdate"
        Me.tsbMUpdate.AccessibleName = "mupdate_tip"
        Me.tsbMUpdate.Image = Global.My.Resources.Resources.mupdate48
        Me.tsbMUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMUpdate.Name = "tsbMUpdate"
        Me.tsbMUpdate.Size = New System.Drawing.Size(129, 52)
        Me.tsbMUpdate.Text = "Multi-update"
        Me.tsbMUpdate.ToolTipText = "Edits the selected employee <Ctrl+E or double-click>."
        '
        'tsbCopy
        '
        Me.tsbCopy.AccessibleDescription = "copy"
        Me.tsbCopy.AccessibleName = "copy_tip"
        Me.tsbCopy.Image = Global.My.Resources.Resources.copy481
        Me.tsbCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(87, 52)
        Me.tsbCopy.Text = "Copy"
        Me.tsbCopy.ToolTipText = "Duplicates the selected employee <Ctrl+C>."
        '
        'tsbDel
        '
        Me.tsbDel.AccessibleDescription = "del"
        Me.tsbDel.AccessibleName = "del_tip"
        Me.tsbDel.Image = Global.My.Resources.Resources.del481
        Me.tsbDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDel.Name = "tsbDel"
        Me.tsbDel.Size = New System.Drawing.Size(92, 52)
        Me.tsbDel.Text = "Delete"
        Me.tsbDel.ToolTipText = "Deletes the selected employee(s) <Del>."
        '
        'tsbMoveTo
        '
        Me.tsbMoveTo.AccessibleDescription = "move"
        Me.tsbMoveTo.AccessibleName = "move_tip"
        Me.tsbMoveTo.Image = Global.My.Resources.Resources.move48
        Me.tsbMoveTo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMoveTo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMoveTo.Name = "tsbMoveTo"
        Me.tsbMoveTo.Size = New System.Drawing.Size(106, 52)
        Me.tsbMoveTo.Text = "Move To"
        '
        'zalvinia1
        '
        Me.zalvinia1.Name = "zalvinia1"
        Me.zalvinia1.Size = New System.Drawing.Size(6, 55)
        '
        'tsbImport
        '
        Me.tsbImport.AccessibleDescription = "import"
        Me.tsbImport.AccessibleName = "import_tip"
        Me.tsbImport.Image = Global.My.Resources.Resources.import48
        Me.tsbImport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Size = New System.Drawing.Size(95, 52)
        Me.tsbImport.Text = "Import"
        '
        'tsbExport
        '
        Me.tsbExport.AccessibleDescription = "export"
        Me.tsbExport.AccessibleName = "export_tip"
        Me.tsbExport.Image = Global.My.Resources.Resources.export48
        Me.tsbExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExport.Name = "tsbExport"
        Me.tsbExport.Size = New System.Drawing.Size(92, 52)
        Me.tsbExport.Text = "Export"
        '
        'zalvinia2
        '
        Me.zalvinia2.Name = "zalvinia2"
        Me.zalvinia2.Size = New System.Drawing.Size(6, 55)
        '
        'tsbAll
        '
        Me.tsbAll.AccessibleDescription = "sel_all"
        Me.tsbAll.AccessibleName = "sel_all_tip"
        Me.tsbAll.Image = Global.My.Resources.Resources.all48
        Me.tsbAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAll.Name = "tsbAll"
        Me.tsbAll.Size = New System.Drawing.Size(107, 52)
        Me.tsbAll.Text = "Select All"
        Me.tsbAll.ToolTipText = "Selects all employees in current list <Ctrl+A>."
        '
        'tsbSearch
        '
        Me.tsbSearch.AccessibleDescription = "search"
        Me.tsbSearch.AccessibleName = "search_tip"
        Me.tsbSearch.Image = Global.My.Resources.Resources.search481
        Me.tsbSearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(94, 52)
        Me.tsbSearch.Text = "Search"
        '
        'tsc
        '
        Me.tsc.ContentPanel.Controls.Add(Me.sc)
        Me.tsc.ContentPanel.Size = New System.Drawing.Size(1044, 607)
        Me.tsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsc.Location = New System.Drawing.Point(0, 0)
        Me.tsc.Name = "tsc"
        Me.tsc.Size = New System.Drawing.Size(1044, 662)
        Me.tsc.TabIndex = 0
        Me.tsc.Text = "ToolStripContainer1"
        '
        'tsc.TopToolStripPanel
        '
        Me.tsc.TopToolStripPanel.Controls.Add(Me.ts)
        '
        'sc
        '
        Me.sc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.sc.Location = New System.Drawing.Point(0, 0)
        Me.sc.Name = "sc"
        '
        'sc.Panel1
        '
        Me.sc.Panel1.Controls.Add(Me.tv)
        '
        'sc.Panel2
        '
        Me.sc.Panel2.Controls.Add(Me.tlv)
        Me.sc.Size = New System.Drawing.Size(1044, 607)
        Me.sc.SplitterDistance = 212
        Me.sc.TabIndex = 0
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
        Me.tv.Size = New System.Drawing.Size(212, 607)
        Me.tv.TabIndex = 7
        '
        'ilTV
        '
        Me.ilTV.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilTV.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilTV.TransparentColor = System.Drawing.Color.Transparent
        '
        'tlv
        '
        Me.tlv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chFullName, Me.chEmail, Me.chBirthday, Me.chAge, Me.chNickname, Me.chTitle, Me.chGender, Me.chDept})
        Me.tlv.ContextMenuStrip = Me.cms
        Me.tlv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlv.FullRowSelect = True
        Me.tlv.GridLines = True
        Me.tlv.HideSelection = False
        Me.tlv.Location = New System.Drawing.Point(0, 0)
        Me.tlv.Name = "tlv"
        Me.tlv.Size = New System.Drawing.Size(828, 607)
        Me.tlv.TabIndex = 8
        Me.tlv.UseCompatibleStateImageBehavior = False
        Me.tlv.View = System.Windows.Forms.View.Details
        '
        'chFullName
        '
        Me.chFullName.Tag = "full_name"
        Me.chFullName.Text = "Full Name"
        Me.chFullName.Width = 133
        '
        'chEmail
        '
        Me.chEmail.Tag = "ead"
        Me.chEmail.Text = "eMail Address"
        Me.chEmail.Width = 164
        '
        'chBirthday
        '
        Me.chBirthday.Tag = "birth"
        Me.chBirthday.Text = "Birthday"
        Me.chBirthday.Width = 85
        '
        'chAge
        '
        Me.chAge.Tag = "age"
        Me.chAge.Text = "Age"
        Me.chAge.Width = 45
        '
        'chNickname
        '
        Me.chNickname.Tag = "nname"
        Me.chNickname.Text = "Nickname"
        Me.chNickname.Width = 104
        '
        'chTitle
        '
        Me.chTitle.Tag = "tt"
        Me.chTitle.Text = "Title"
        Me.chTitle.Width = 104
        '
        'chGender
        '
        Me.chGender.Tag = "gen"
        Me.chGender.Text = "Gender"
        Me.chGender.Width = 74
        '
        'chDept
        '
        Me.chDept.Tag = "dept"
        Me.chDept.Text = "Department"
        Me.chDept.Width = 92
        '
        'cms
        '
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAdd, Me.tsmiEdit, Me.tsmiMUpdate, Me.tsmiCopy, Me.tsmiDel, Me.tsmiMoveTo})
        Me.cms.Name = "cms"
        Me.cms.Size = New System.Drawing.Size(212, 232)
        '
        'tsmiAdd
        '
        Me.tsmiAdd.AccessibleDescription = "add2"
        Me.tsmiAdd.Image = Global.My.Resources.Resources.add32
        Me.tsmiAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiAdd.Name = "tsmiAdd"
        Me.tsmiAdd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmiAdd.Size = New System.Drawing.Size(211, 38)
        Me.tsmiAdd.Text = "Add..."
        '
        'tsmiEdit
        '
        Me.tsmiEdit.AccessibleDescription = "edit2"
        Me.tsmiEdit.Image = Global.My.Resources.Resources.edit321
        Me.tsmiEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiEdit.Name = "tsmiEdit"
        Me.tsmiEdit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmiEdit.Size = New System.Drawing.Size(211, 38)
        Me.tsmiEdit.Text = "Edit..."
        '
        'tsmiMUpdate
        '
        Me.tsmiMUpdate.AccessibleDescription = "mupdate2"
        Me.tsmiMUpdate.Image = Global.My.Resources.Resources.mupdate32
        Me.tsmiMUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiMUpdate.Name = "tsmiMUpdate"
        Me.tsmiMUpdate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.tsmiMUpdate.Size = New System.Drawing.Size(211, 38)
        Me.tsmiMUpdate.Text = "Multi-update..."
        '
        'tsmiCopy
        '
        Me.tsmiCopy.AccessibleDescription = "copy2"
        Me.tsmiCopy.Image = Global.My.Resources.Resources.copy32
        Me.tsmiCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiCopy.Name = "tsmiCopy"
        Me.tsmiCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.tsmiCopy.Size = New System.Drawing.Size(211, 38)
        Me.tsmiCopy.Text = "Copy..."
        '
        'tsmiDel
        '
        Me.tsmiDel.AccessibleDescription = "del"
        Me.tsmiDel.Image = Global.My.Resources.Resources.del321
        Me.tsmiDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiDel.Name = "tsmiDel"
        Me.tsmiDel.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.tsmiDel.Size = New System.Drawing.Size(211, 38)
        Me.tsmiDel.Text = "Delete"
        '
        'tsmiMoveTo
        '
        Me.tsmiMoveTo.AccessibleDescription = "move2"
        Me.tsmiMoveTo.Image = Global.My.Resources.Resources.move32
        Me.tsmiMoveTo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiMoveTo.Name = "tsmiMoveTo"
        Me.tsmiMoveTo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmiMoveTo.Size = New System.Drawing.Size(211, 38)
        Me.tsmiMoveTo.Text = "Move To..."
        '
        'lProgress
        '
        Me.lProgress.AutoSize = True
        Me.lProgress.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lProgress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lProgress.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lProgress.ForeColor = System.Drawing.Color.Yellow
        Me.lProgress.Location = New System.Drawing.Point(337, 314)
        Me.lProgress.Name = "lProgress"
        Me.lProgress.Size = New System.Drawing.Size(294, 39)
        Me.lProgress.TabIndex = 132
        Me.lProgress.Text = "Testing, please wait..."
        Me.lProgress.Visible = False
        '
        'EmpsManager
        '
        Me.AccessibleDescription = "em"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1044, 662)
        Me.Controls.Add(Me.lProgress)
        Me.Controls.Add(Me.tsc)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EmpsManager"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Employees Manager"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.tsc.ContentPanel.ResumeLayout(False)
        Me.tsc.TopToolStripPanel.ResumeLayout(False)
        Me.tsc.TopToolStripPanel.PerformLayout()
        Me.tsc.ResumeLayout(False)
        Me.tsc.PerformLayout()
        Me.sc.Panel1.ResumeLayout(False)
        Me.sc.Panel2.ResumeLayout(False)
        Me.sc.ResumeLayout(False)
        Me.cms.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsc As ToolStripContainer
    Friend WithEvents sc As SplitContainer
    Friend WithEvents tv As TreeView
    Friend WithEvents tlv As TSSFL.UIControl.TListView
    Friend WithEvents chFullName As ColumnHeader
    Friend WithEvents chEmail As ColumnHeader
    Friend WithEvents chBirthday As ColumnHeader
    Friend WithEvents chAge As ColumnHeader
    Friend WithEvents chNickname As ColumnHeader
    Friend WithEvents chTitle As ColumnHeader
    Friend WithEvents chGender As ColumnHeader
    Friend WithEvents chDept As ColumnHeader
    Friend WithEvents tsbAdd As ToolStripButton
    Friend WithEvents tsbEdit As ToolStripButton
    Friend WithEvents tsbCopy As ToolStripButton
    Friend WithEvents tsbDel As ToolStripButton
    Friend WithEvents zalvinia1 As ToolStripSeparator
    Friend WithEvents tsbImport As ToolStripButton
    Friend WithEvents tsbExport As ToolStripButton
    Friend WithEvents zalvinia2 As ToolStripSeparator
    Friend WithEvents tsbAll As ToolStripButton
    Friend WithEvents tsbSearch As ToolStripButton
    Friend WithEvents cms As ContextMenuStrip
    Friend WithEvents tsmiAdd As ToolStripMenuItem
    Friend WithEvents tsmiEdit As ToolStripMenuItem
    Friend WithEvents tsmiCopy As ToolStripMenuItem
    Friend WithEvents tsmiDel As ToolStripMenuItem
    Friend WithEvents tsbMoveTo As ToolStripButton
    Friend WithEvents ilTV As ImageList
    Friend WithEvents tsmiMoveTo As ToolStripMenuItem
    Friend WithEvents lProgress As Label
    Friend WithEvents ts As ToolStrip
    Friend WithEvents tsbMUpdate As ToolStripButton
    Friend WithEvents tsmiMUpdate As ToolStripMenuItem
    Friend WithEvents tsbStructure As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
End Class
