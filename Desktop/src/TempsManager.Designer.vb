Partial Class TempsManager
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue Ã¨ richiesta da Progettazione Windows Form
    'PuÃ² essere modificata in Progettazione Windows Form.  
    'Non modificarla mai mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ts = New System.Windows.Forms.ToolStrip
        Me.tsbNew = New System.Windows.Forms.ToolStripButton
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton
        Me.tsbDel = New System.Windows.Forms.ToolStripButton
        Me.tss1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton
        Me.tss2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsddbInsert = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsmiSign = New System.Windows.Forms.ToolStripMenuItem
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Test3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Test4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiMacro = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRec = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiFest = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSend = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiMy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOth = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiText = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCard = New System.Windows.Forms.ToolStripMenuItem
        Me.tss3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton
        Me.tsbExpand = New System.Windows.Forms.ToolStripButton
        Me.tss4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton
        Me.tsc = New System.Windows.Forms.ToolStripContainer
        Me.pAll = New System.Windows.Forms.Panel
        Me.pAtts = New System.Windows.Forms.Panel
        Me.bCls = New System.Windows.Forms.Button
        Me.bDel = New System.Windows.Forms.Button
        Me.bRun = New System.Windows.Forms.Button
        Me.bFiles = New System.Windows.Forms.Button
        Me.tc = New System.Windows.Forms.TabControl
        Me.tpDesign = New System.Windows.Forms.TabPage
        Me.pColor = New System.Windows.Forms.Panel
        Me.lMore = New System.Windows.Forms.Label
        Me.lWh = New System.Windows.Forms.Label
        Me.lAq = New System.Windows.Forms.Label
        Me.lFu = New System.Windows.Forms.Label
        Me.lBlu = New System.Windows.Forms.Label
        Me.lYe = New System.Windows.Forms.Label
        Me.lLi = New System.Windows.Forms.Label
        Me.lRe = New System.Windows.Forms.Label
        Me.lSi = New System.Windows.Forms.Label
        Me.lGra = New System.Windows.Forms.Label
        Me.lTe = New System.Windows.Forms.Label
        Me.lPu = New System.Windows.Forms.Label
        Me.lNa = New System.Windows.Forms.Label
        Me.lOl = New System.Windows.Forms.Label
        Me.lGr = New System.Windows.Forms.Label
        Me.lMa = New System.Windows.Forms.Label
        Me.lBl = New System.Windows.Forms.Label
        Me.lWhC = New System.Windows.Forms.Label
        Me.lAqC = New System.Windows.Forms.Label
        Me.lFuC = New System.Windows.Forms.Label
        Me.lBluC = New System.Windows.Forms.Label
        Me.lYeC = New System.Windows.Forms.Label
        Me.lLiC = New System.Windows.Forms.Label
        Me.lReC = New System.Windows.Forms.Label
        Me.lSiC = New System.Windows.Forms.Label
        Me.lGraC = New System.Windows.Forms.Label
        Me.lTeC = New System.Windows.Forms.Label
        Me.lPuC = New System.Windows.Forms.Label
        Me.lNaC = New System.Windows.Forms.Label
        Me.lOlC = New System.Windows.Forms.Label
        Me.lGrC = New System.Windows.Forms.Label
        Me.lMaC = New System.Windows.Forms.Label
        Me.lBlC = New System.Windows.Forms.Label
        Me.pHTMLToolbar = New System.Windows.Forms.Panel
        Me.bBackground = New System.Windows.Forms.Button
        Me.bLine = New System.Windows.Forms.Button
        Me.bImg = New System.Windows.Forms.Button
        Me.bLink = New System.Windows.Forms.Button
        Me.bRLink = New System.Windows.Forms.Button
        Me.bRight = New System.Windows.Forms.Button
        Me.bLeft = New System.Windows.Forms.Button
        Me.bCenter = New System.Windows.Forms.Button
        Me.bInc = New System.Windows.Forms.Button
        Me.bSymbol = New System.Windows.Forms.Button
        Me.bNum = New System.Windows.Forms.Button
        Me.bDec = New System.Windows.Forms.Button
        Me.bBack = New System.Windows.Forms.Button
        Me.bUnderline = New System.Windows.Forms.Button
        Me.bFore = New System.Windows.Forms.Button
        Me.bItalic = New System.Windows.Forms.Button
        Me.cbFontSize = New System.Windows.Forms.ComboBox
        Me.cbFontName = New System.Windows.Forms.ComboBox
        Me.bBold = New System.Windows.Forms.Button
        Me.wbDesign = New System.Windows.Forms.WebBrowser
        Me.tpSource = New System.Windows.Forms.TabPage
        Me.tbSource = New System.Windows.Forms.TextBox
        Me.tpPreview = New System.Windows.Forms.TabPage
        Me.wbPreview = New System.Windows.Forms.WebBrowser
        Me.ilTabs = New System.Windows.Forms.ImageList(Me.components)
        Me.pPriority = New System.Windows.Forms.Panel
        Me.rbHigh = New System.Windows.Forms.RadioButton
        Me.rbNormal = New System.Windows.Forms.RadioButton
        Me.rbLow = New System.Windows.Forms.RadioButton
        Me.tbSubject = New System.Windows.Forms.TextBox
        Me.lAtts = New System.Windows.Forms.Label
        Me.lSubject = New System.Windows.Forms.Label
        Me.tbName = New System.Windows.Forms.TextBox
        Me.lPriority = New System.Windows.Forms.Label
        Me.lType = New System.Windows.Forms.Label
        Me.lName = New System.Windows.Forms.Label
        Me.rbRich = New System.Windows.Forms.RadioButton
        Me.cbDFT = New System.Windows.Forms.CheckBox
        Me.cbDBT = New System.Windows.Forms.CheckBox
        Me.cbRRR = New System.Windows.Forms.CheckBox
        Me.rbPlain = New System.Windows.Forms.RadioButton
        Me.tbBody = New System.Windows.Forms.TextBox
        Me.tlvAtts = New TSSFL.UIControl.TListView
        Me.ilAtts = New System.Windows.Forms.ImageList(Me.components)
        Me.bShow = New System.Windows.Forms.Button
        Me.bHide = New System.Windows.Forms.Button
        Me.lbTemps = New System.Windows.Forms.ListBox
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiPic = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCol = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSound = New System.Windows.Forms.ToolStripMenuItem
        Me.tss = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiRPic = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRCol = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRSound = New System.Windows.Forms.ToolStripMenuItem
        Me.msShortcuts = New System.Windows.Forms.MenuStrip
        Me.tsmiShortcuts = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiNewS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEditS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCopyS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiDelS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSaveS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCancelS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSearchS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExpandS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHelpS = New System.Windows.Forms.ToolStripMenuItem
        Me.ts.SuspendLayout()
        Me.tsc.ContentPanel.SuspendLayout()
        Me.tsc.TopToolStripPanel.SuspendLayout()
        Me.tsc.SuspendLayout()
        Me.pAll.SuspendLayout()
        Me.pAtts.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.tpDesign.SuspendLayout()
        Me.pColor.SuspendLayout()
        Me.pHTMLToolbar.SuspendLayout()
        Me.tpSource.SuspendLayout()
        Me.tpPreview.SuspendLayout()
        Me.pPriority.SuspendLayout()
        Me.cms.SuspendLayout()
        Me.msShortcuts.SuspendLayout()
        Me.SuspendLayout()
        '
        'ts
        '
        Me.ts.Dock = System.Windows.Forms.DockStyle.None
        Me.ts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNew, Me.tsbEdit, Me.tsbCopy, Me.tsbDel, Me.tss1, Me.tsbSave, Me.tsbCancel, Me.tss2, Me.tsddbInsert, Me.tss3, Me.tsbSearch, Me.tsbExpand, Me.tss4, Me.tsbHelp})
        Me.ts.Location = New System.Drawing.Point(3, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(918, 55)
        Me.ts.TabIndex = 0
        '
        'tsbNew
        '
        Me.tsbNew.AccessibleDescription = "add_be"
        Me.tsbNew.AccessibleName = "new_temp"
        Me.tsbNew.Image = Global.My.Resources.Resources.new48
        Me.tsbNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(83, 52)
        Me.tsbNew.Text = "New"
        '
        'tsbEdit
        '
        Me.tsbEdit.AccessibleDescription = "edit"
        Me.tsbEdit.AccessibleName = "edit_temp"
        Me.tsbEdit.Image = Global.My.Resources.Resources.edit48
        Me.tsbEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(79, 52)
        Me.tsbEdit.Text = "Edit"
        '
        'tsbCopy
        '
        Me.tsbCopy.AccessibleDescription = "copy"
        Me.tsbCopy.AccessibleName = "dup_temp"
        Me.tsbCopy.Image = Global.My.Resources.Resources.copy48
        Me.tsbCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(87, 52)
        Me.tsbCopy.Text = "Copy"
        '
        'tsbDel
        '
        Me.tsbDel.AccessibleDescription = "del"
        Me.tsbDel.AccessibleName = "del_temp"
        Me.tsbDel.Image = Global.My.Resources.Resources.del48
        Me.tsbDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDel.Name = "tsbDel"
        Me.tsbDel.Size = New System.Drawing.Size(92, 52)
        Me.tsbDel.Text = "Delete"
        '
        'tss1
        '
        Me.tss1.Name = "tss1"
        Me.tss1.Size = New System.Drawing.Size(6, 55)
        '
        'tsbSave
        '
        Me.tsbSave.AccessibleDescription = "save"
        Me.tsbSave.AccessibleName = "save_temp"
        Me.tsbSave.Image = Global.My.Resources.Resources.save48
        Me.tsbSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(83, 52)
        Me.tsbSave.Text = "Save"
        '
        'tsbCancel
        '
        Me.tsbCancel.AccessibleDescription = "cancel"
        Me.tsbCancel.AccessibleName = "cancel_temp"
        Me.tsbCancel.Image = Global.My.Resources.Resources.cancel48
        Me.tsbCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Size = New System.Drawing.Size(95, 52)
        Me.tsbCancel.Text = "Cancel"
        '
        'tss2
        '
        Me.tss2.Name = "tss2"
        Me.tss2.Size = New System.Drawing.Size(6, 55)
        '
        'tsddbInsert
        '
        Me.tsddbInsert.AccessibleDescription = "insert"
        Me.tsddbInsert.AccessibleName = "insert_temp"
        Me.tsddbInsert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSign, Me.tsmiMacro, Me.tsmiText, Me.tsmiCard})
        Me.tsddbInsert.Image = Global.My.Resources.Resources.insert48
        Me.tsddbInsert.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsddbInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbInsert.Name = "tsddbInsert"
        Me.tsddbInsert.Size = New System.Drawing.Size(97, 52)
        Me.tsddbInsert.Text = "Insert"
        '
        'tsmiSign
        '
        Me.tsmiSign.AccessibleDescription = "signa"
        Me.tsmiSign.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestToolStripMenuItem, Me.Test3ToolStripMenuItem, Me.Test4ToolStripMenuItem})
        Me.tsmiSign.Name = "tsmiSign"
        Me.tsmiSign.Size = New System.Drawing.Size(198, 22)
        Me.tsmiSign.Text = "Signature"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(99, 22)
        Me.TestToolStripMenuItem.Text = "test"
        '
        'Test3ToolStripMenuItem
        '
        Me.Test3ToolStripMenuItem.Name = "Test3ToolStripMenuItem"
        Me.Test3ToolStripMenuItem.Size = New System.Drawing.Size(99, 22)
        Me.Test3ToolStripMenuItem.Text = "test3"
        '
        'Test4ToolStripMenuItem
        '
        Me.Test4ToolStripMenuItem.Name = "Test4ToolStripMenuItem"
        Me.Test4ToolStripMenuItem.Size = New System.Drawing.Size(99, 22)
        Me.Test4ToolStripMenuItem.Text = "test4"
        '
        'tsmiMacro
        '
        Me.tsmiMacro.AccessibleDescription = "mac"
        Me.tsmiMacro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRec, Me.tsmiFest, Me.tsmiSend, Me.tsmiMy, Me.tsmiOth})
        Me.tsmiMacro.Name = "tsmiMacro"
        Me.tsmiMacro.Size = New System.Drawing.Size(198, 22)
        Me.tsmiMacro.Text = "Macro"
        '
        'tsmiRec
        '
        Me.tsmiRec.AccessibleDescription = "rec_info"
        Me.tsmiRec.Name = "tsmiRec"
        Me.tsmiRec.Size = New System.Drawing.Size(197, 22)
        Me.tsmiRec.Text = "Recipient Information"
        '
        'tsmiFest
        '
        Me.tsmiFest.AccessibleDescription = "fest_info"
        Me.tsmiFest.Name = "tsmiFest"
        Me.tsmiFest.Size = New System.Drawing.Size(197, 22)
        Me.tsmiFest.Text = "Festival Information"
        '
        'tsmiSend
        '
        Me.tsmiSend.AccessibleDescription = "send_dt"
        Me.tsmiSend.Name = "tsmiSend"
        Me.tsmiSend.Size = New System.Drawing.Size(197, 22)
        Me.tsmiSend.Text = "Sending Date and Time"
        '
        'tsmiMy
        '
        Me.tsmiMy.AccessibleDescription = "my_info"
        Me.tsmiMy.Name = "tsmiMy"
        Me.tsmiMy.Size = New System.Drawing.Size(197, 22)
        Me.tsmiMy.Text = "My Information"
        '
        'tsmiOth
        '
        Me.tsmiOth.AccessibleDescription = "other_info"
        Me.tsmiOth.Name = "tsmiOth"
        Me.tsmiOth.Size = New System.Drawing.Size(197, 22)
        Me.tsmiOth.Text = "Other Information"
        '
        'tsmiText
        '
        Me.tsmiText.AccessibleDescription = "text_file"
        Me.tsmiText.Name = "tsmiText"
        Me.tsmiText.Size = New System.Drawing.Size(198, 22)
        Me.tsmiText.Text = "Text from File..."
        '
        'tsmiCard
        '
        Me.tsmiCard.AccessibleDescription = "bgc"
        Me.tsmiCard.Name = "tsmiCard"
        Me.tsmiCard.Size = New System.Drawing.Size(198, 22)
        Me.tsmiCard.Text = "Built-in Greeting Card..."
        '
        'tss3
        '
        Me.tss3.Name = "tss3"
        Me.tss3.Size = New System.Drawing.Size(6, 55)
        '
        'tsbSearch
        '
        Me.tsbSearch.AccessibleDescription = "search"
        Me.tsbSearch.AccessibleName = "find_text"
        Me.tsbSearch.Image = Global.My.Resources.Resources.search48
        Me.tsbSearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(94, 52)
        Me.tsbSearch.Text = "Search"
        '
        'tsbExpand
        '
        Me.tsbExpand.AccessibleDescription = "expand"
        Me.tsbExpand.AccessibleName = "expand_tip"
        Me.tsbExpand.Image = Global.My.Resources.Resources.expand48
        Me.tsbExpand.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbExpand.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExpand.Name = "tsbExpand"
        Me.tsbExpand.Size = New System.Drawing.Size(97, 52)
        Me.tsbExpand.Text = "Expand"
        '
        'tss4
        '
        Me.tss4.Name = "tss4"
        Me.tss4.Size = New System.Drawing.Size(6, 55)
        '
        'tsbHelp
        '
        Me.tsbHelp.AccessibleDescription = "help_btn"
        Me.tsbHelp.AccessibleName = "disp_help"
        Me.tsbHelp.Image = Global.My.Resources.Resources.help48
        Me.tsbHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(84, 52)
        Me.tsbHelp.Text = "Help"
        '
        'tsc
        '
        '
        'tsc.ContentPanel
        '
        Me.tsc.ContentPanel.Controls.Add(Me.pAll)
        Me.tsc.ContentPanel.Controls.Add(Me.bShow)
        Me.tsc.ContentPanel.Controls.Add(Me.bHide)
        Me.tsc.ContentPanel.Controls.Add(Me.lbTemps)
        Me.tsc.ContentPanel.Size = New System.Drawing.Size(1009, 525)
        Me.tsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsc.Location = New System.Drawing.Point(0, 0)
        Me.tsc.Name = "tsc"
        Me.tsc.Size = New System.Drawing.Size(1009, 580)
        Me.tsc.TabIndex = 8
        Me.tsc.Text = "ToolStripContainer1"
        '
        'tsc.TopToolStripPanel
        '
        Me.tsc.TopToolStripPanel.Controls.Add(Me.ts)
        '
        'pAll
        '
        Me.pAll.Controls.Add(Me.pAtts)
        Me.pAll.Controls.Add(Me.tc)
        Me.pAll.Controls.Add(Me.pPriority)
        Me.pAll.Controls.Add(Me.tbSubject)
        Me.pAll.Controls.Add(Me.lAtts)
        Me.pAll.Controls.Add(Me.lSubject)
        Me.pAll.Controls.Add(Me.tbName)
        Me.pAll.Controls.Add(Me.lPriority)
        Me.pAll.Controls.Add(Me.lType)
        Me.pAll.Controls.Add(Me.lName)
        Me.pAll.Controls.Add(Me.rbRich)
        Me.pAll.Controls.Add(Me.cbDFT)
        Me.pAll.Controls.Add(Me.cbDBT)
        Me.pAll.Controls.Add(Me.cbRRR)
        Me.pAll.Controls.Add(Me.rbPlain)
        Me.pAll.Controls.Add(Me.tbBody)
        Me.pAll.Controls.Add(Me.tlvAtts)
        Me.pAll.Location = New System.Drawing.Point(203, 9)
        Me.pAll.Name = "pAll"
        Me.pAll.Size = New System.Drawing.Size(822, 494)
        Me.pAll.TabIndex = 44
        '
        'pAtts
        '
        Me.pAtts.Controls.Add(Me.bCls)
        Me.pAtts.Controls.Add(Me.bDel)
        Me.pAtts.Controls.Add(Me.bRun)
        Me.pAtts.Controls.Add(Me.bFiles)
        Me.pAtts.Location = New System.Drawing.Point(708, 92)
        Me.pAtts.Name = "pAtts"
        Me.pAtts.Size = New System.Drawing.Size(88, 22)
        Me.pAtts.TabIndex = 44
        '
        'bCls
        '
        Me.bCls.AccessibleName = "cls_att"
        Me.bCls.AutoSize = True
        Me.bCls.FlatAppearance.BorderSize = 0
        Me.bCls.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bCls.Image = Global.My.Resources.Resources.cls16
        Me.bCls.Location = New System.Drawing.Point(66, 0)
        Me.bCls.Name = "bCls"
        Me.bCls.Size = New System.Drawing.Size(22, 22)
        Me.bCls.TabIndex = 49
        Me.bCls.UseVisualStyleBackColor = True
        '
        'bDel
        '
        Me.bDel.AccessibleName = "del_att"
        Me.bDel.AutoSize = True
        Me.bDel.FlatAppearance.BorderSize = 0
        Me.bDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bDel.Image = Global.My.Resources.Resources.del16
        Me.bDel.Location = New System.Drawing.Point(44, 0)
        Me.bDel.Name = "bDel"
        Me.bDel.Size = New System.Drawing.Size(22, 22)
        Me.bDel.TabIndex = 48
        Me.bDel.UseVisualStyleBackColor = True
        '
        'bRun
        '
        Me.bRun.AccessibleName = "run_att"
        Me.bRun.AutoSize = True
        Me.bRun.FlatAppearance.BorderSize = 0
        Me.bRun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bRun.Image = Global.My.Resources.Resources.run16
        Me.bRun.Location = New System.Drawing.Point(22, 0)
        Me.bRun.Name = "bRun"
        Me.bRun.Size = New System.Drawing.Size(22, 22)
        Me.bRun.TabIndex = 47
        Me.bRun.UseVisualStyleBackColor = True
        '
        'bFiles
        '
        Me.bFiles.AccessibleName = "att_file"
        Me.bFiles.AutoSize = True
        Me.bFiles.FlatAppearance.BorderSize = 0
        Me.bFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bFiles.Image = Global.My.Resources.Resources.file16
        Me.bFiles.Location = New System.Drawing.Point(0, 0)
        Me.bFiles.Name = "bFiles"
        Me.bFiles.Size = New System.Drawing.Size(22, 22)
        Me.bFiles.TabIndex = 45
        Me.bFiles.UseVisualStyleBackColor = True
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpDesign)
        Me.tc.Controls.Add(Me.tpSource)
        Me.tc.Controls.Add(Me.tpPreview)
        Me.tc.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tc.ImageList = Me.ilTabs
        Me.tc.ItemSize = New System.Drawing.Size(70, 21)
        Me.tc.Location = New System.Drawing.Point(0, 123)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(822, 375)
        Me.tc.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tc.TabIndex = 50
        '
        'tpDesign
        '
        Me.tpDesign.AccessibleDescription = "design"
        Me.tpDesign.Controls.Add(Me.pColor)
        Me.tpDesign.Controls.Add(Me.pHTMLToolbar)
        Me.tpDesign.Controls.Add(Me.wbDesign)
        Me.tpDesign.ImageIndex = 0
        Me.tpDesign.Location = New System.Drawing.Point(4, 25)
        Me.tpDesign.Name = "tpDesign"
        Me.tpDesign.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDesign.Size = New System.Drawing.Size(814, 346)
        Me.tpDesign.TabIndex = 0
        Me.tpDesign.Text = "Design"
        Me.tpDesign.UseVisualStyleBackColor = True
        '
        'pColor
        '
        Me.pColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pColor.Controls.Add(Me.lMore)
        Me.pColor.Controls.Add(Me.lWh)
        Me.pColor.Controls.Add(Me.lAq)
        Me.pColor.Controls.Add(Me.lFu)
        Me.pColor.Controls.Add(Me.lBlu)
        Me.pColor.Controls.Add(Me.lYe)
        Me.pColor.Controls.Add(Me.lLi)
        Me.pColor.Controls.Add(Me.lRe)
        Me.pColor.Controls.Add(Me.lSi)
        Me.pColor.Controls.Add(Me.lGra)
        Me.pColor.Controls.Add(Me.lTe)
        Me.pColor.Controls.Add(Me.lPu)
        Me.pColor.Controls.Add(Me.lNa)
        Me.pColor.Controls.Add(Me.lOl)
        Me.pColor.Controls.Add(Me.lGr)
        Me.pColor.Controls.Add(Me.lMa)
        Me.pColor.Controls.Add(Me.lBl)
        Me.pColor.Controls.Add(Me.lWhC)
        Me.pColor.Controls.Add(Me.lAqC)
        Me.pColor.Controls.Add(Me.lFuC)
        Me.pColor.Controls.Add(Me.lBluC)
        Me.pColor.Controls.Add(Me.lYeC)
        Me.pColor.Controls.Add(Me.lLiC)
        Me.pColor.Controls.Add(Me.lReC)
        Me.pColor.Controls.Add(Me.lSiC)
        Me.pColor.Controls.Add(Me.lGraC)
        Me.pColor.Controls.Add(Me.lTeC)
        Me.pColor.Controls.Add(Me.lPuC)
        Me.pColor.Controls.Add(Me.lNaC)
        Me.pColor.Controls.Add(Me.lOlC)
        Me.pColor.Controls.Add(Me.lGrC)
        Me.pColor.Controls.Add(Me.lMaC)
        Me.pColor.Controls.Add(Me.lBlC)
        Me.pColor.Location = New System.Drawing.Point(67, 31)
        Me.pColor.Name = "pColor"
        Me.pColor.Size = New System.Drawing.Size(152, 292)
        Me.pColor.TabIndex = 55
        Me.pColor.Visible = False
        '
        'lMore
        '
        Me.lMore.AccessibleDescription = "more"
        Me.lMore.AutoSize = True
        Me.lMore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lMore.Location = New System.Drawing.Point(44, 274)
        Me.lMore.Name = "lMore"
        Me.lMore.Size = New System.Drawing.Size(44, 15)
        Me.lMore.TabIndex = 2
        Me.lMore.Text = "More..."
        '
        'lWh
        '
        Me.lWh.AccessibleDescription = "white"
        Me.lWh.AutoSize = True
        Me.lWh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lWh.Location = New System.Drawing.Point(44, 257)
        Me.lWh.Name = "lWh"
        Me.lWh.Size = New System.Drawing.Size(38, 15)
        Me.lWh.TabIndex = 2
        Me.lWh.Tag = "White"
        Me.lWh.Text = "White"
        '
        'lAq
        '
        Me.lAq.AccessibleDescription = "aqua"
        Me.lAq.AutoSize = True
        Me.lAq.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lAq.Location = New System.Drawing.Point(44, 240)
        Me.lAq.Name = "lAq"
        Me.lAq.Size = New System.Drawing.Size(35, 15)
        Me.lAq.TabIndex = 2
        Me.lAq.Tag = "Aqua"
        Me.lAq.Text = "Aqua"
        '
        'lFu
        '
        Me.lFu.AccessibleDescription = "fuchsia"
        Me.lFu.AutoSize = True
        Me.lFu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lFu.Location = New System.Drawing.Point(44, 223)
        Me.lFu.Name = "lFu"
        Me.lFu.Size = New System.Drawing.Size(47, 15)
        Me.lFu.TabIndex = 2
        Me.lFu.Tag = "Fuchsia"
        Me.lFu.Text = "Fuchsia"
        '
        'lBlu
        '
        Me.lBlu.AccessibleDescription = "blue"
        Me.lBlu.AutoSize = True
        Me.lBlu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lBlu.Location = New System.Drawing.Point(44, 206)
        Me.lBlu.Name = "lBlu"
        Me.lBlu.Size = New System.Drawing.Size(30, 15)
        Me.lBlu.TabIndex = 2
        Me.lBlu.Tag = "Blue"
        Me.lBlu.Text = "Blue"
        '
        'lYe
        '
        Me.lYe.AccessibleDescription = "yellow"
        Me.lYe.AutoSize = True
        Me.lYe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lYe.Location = New System.Drawing.Point(44, 189)
        Me.lYe.Name = "lYe"
        Me.lYe.Size = New System.Drawing.Size(42, 15)
        Me.lYe.TabIndex = 2
        Me.lYe.Tag = "Yellow"
        Me.lYe.Text = "Yellow"
        '
        'lLi
        '
        Me.lLi.AccessibleDescription = "lime"
        Me.lLi.AutoSize = True
        Me.lLi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLi.Location = New System.Drawing.Point(44, 172)
        Me.lLi.Name = "lLi"
        Me.lLi.Size = New System.Drawing.Size(33, 15)
        Me.lLi.TabIndex = 2
        Me.lLi.Tag = "Lime"
        Me.lLi.Text = "Lime"
        '
        'lRe
        '
        Me.lRe.AccessibleDescription = "red"
        Me.lRe.AutoSize = True
        Me.lRe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lRe.Location = New System.Drawing.Point(44, 155)
        Me.lRe.Name = "lRe"
        Me.lRe.Size = New System.Drawing.Size(27, 15)
        Me.lRe.TabIndex = 2
        Me.lRe.Tag = "Red"
        Me.lRe.Text = "Red"
        '
        'lSi
        '
        Me.lSi.AccessibleDescription = "silver"
        Me.lSi.AutoSize = True
        Me.lSi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSi.Location = New System.Drawing.Point(44, 138)
        Me.lSi.Name = "lSi"
        Me.lSi.Size = New System.Drawing.Size(35, 15)
        Me.lSi.TabIndex = 2
        Me.lSi.Tag = "Silver"
        Me.lSi.Text = "Silver"
        '
        'lGra
        '
        Me.lGra.AccessibleDescription = "gray"
        Me.lGra.AutoSize = True
        Me.lGra.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGra.Location = New System.Drawing.Point(44, 121)
        Me.lGra.Name = "lGra"
        Me.lGra.Size = New System.Drawing.Size(31, 15)
        Me.lGra.TabIndex = 2
        Me.lGra.Tag = "Gray"
        Me.lGra.Text = "Gray"
        '
        'lTe
        '
        Me.lTe.AccessibleDescription = "teal"
        Me.lTe.AutoSize = True
        Me.lTe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lTe.Location = New System.Drawing.Point(44, 104)
        Me.lTe.Name = "lTe"
        Me.lTe.Size = New System.Drawing.Size(29, 15)
        Me.lTe.TabIndex = 2
        Me.lTe.Tag = "Teal"
        Me.lTe.Text = "Teal"
        '
        'lPu
        '
        Me.lPu.AccessibleDescription = "purple"
        Me.lPu.AutoSize = True
        Me.lPu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lPu.Location = New System.Drawing.Point(44, 87)
        Me.lPu.Name = "lPu"
        Me.lPu.Size = New System.Drawing.Size(41, 15)
        Me.lPu.TabIndex = 2
        Me.lPu.Tag = "Purple"
        Me.lPu.Text = "Purple"
        '
        'lNa
        '
        Me.lNa.AccessibleDescription = "navy"
        Me.lNa.AutoSize = True
        Me.lNa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNa.Location = New System.Drawing.Point(44, 70)
        Me.lNa.Name = "lNa"
        Me.lNa.Size = New System.Drawing.Size(34, 15)
        Me.lNa.TabIndex = 2
        Me.lNa.Tag = "Navy"
        Me.lNa.Text = "Navy"
        '
        'lOl
        '
        Me.lOl.AccessibleDescription = "olive"
        Me.lOl.AutoSize = True
        Me.lOl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lOl.Location = New System.Drawing.Point(44, 53)
        Me.lOl.Name = "lOl"
        Me.lOl.Size = New System.Drawing.Size(34, 15)
        Me.lOl.TabIndex = 2
        Me.lOl.Tag = "Olive"
        Me.lOl.Text = "Olive"
        '
        'lGr
        '
        Me.lGr.AccessibleDescription = "green"
        Me.lGr.AutoSize = True
        Me.lGr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGr.Location = New System.Drawing.Point(44, 36)
        Me.lGr.Name = "lGr"
        Me.lGr.Size = New System.Drawing.Size(38, 15)
        Me.lGr.TabIndex = 2
        Me.lGr.Tag = "Green"
        Me.lGr.Text = "Green"
        '
        'lMa
        '
        Me.lMa.AccessibleDescription = "maroon"
        Me.lMa.AutoSize = True
        Me.lMa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lMa.Location = New System.Drawing.Point(44, 19)
        Me.lMa.Name = "lMa"
        Me.lMa.Size = New System.Drawing.Size(49, 15)
        Me.lMa.TabIndex = 2
        Me.lMa.Tag = "Maroon"
        Me.lMa.Text = "Maroon"
        '
        'lBl
        '
        Me.lBl.AccessibleDescription = "black"
        Me.lBl.AutoSize = True
        Me.lBl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lBl.Location = New System.Drawing.Point(44, 2)
        Me.lBl.Name = "lBl"
        Me.lBl.Size = New System.Drawing.Size(35, 15)
        Me.lBl.TabIndex = 2
        Me.lBl.Tag = "Black"
        Me.lBl.Text = "Black"
        '
        'lWhC
        '
        Me.lWhC.BackColor = System.Drawing.Color.White
        Me.lWhC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lWhC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lWhC.Location = New System.Drawing.Point(3, 258)
        Me.lWhC.Name = "lWhC"
        Me.lWhC.Size = New System.Drawing.Size(38, 14)
        Me.lWhC.TabIndex = 1
        '
        'lAqC
        '
        Me.lAqC.BackColor = System.Drawing.Color.Aqua
        Me.lAqC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lAqC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lAqC.Location = New System.Drawing.Point(3, 241)
        Me.lAqC.Name = "lAqC"
        Me.lAqC.Size = New System.Drawing.Size(38, 14)
        Me.lAqC.TabIndex = 1
        '
        'lFuC
        '
        Me.lFuC.BackColor = System.Drawing.Color.Fuchsia
        Me.lFuC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lFuC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lFuC.Location = New System.Drawing.Point(3, 224)
        Me.lFuC.Name = "lFuC"
        Me.lFuC.Size = New System.Drawing.Size(38, 14)
        Me.lFuC.TabIndex = 1
        '
        'lBluC
        '
        Me.lBluC.BackColor = System.Drawing.Color.Blue
        Me.lBluC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lBluC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lBluC.Location = New System.Drawing.Point(3, 207)
        Me.lBluC.Name = "lBluC"
        Me.lBluC.Size = New System.Drawing.Size(38, 14)
        Me.lBluC.TabIndex = 1
        '
        'lYeC
        '
        Me.lYeC.BackColor = System.Drawing.Color.Yellow
        Me.lYeC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lYeC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lYeC.Location = New System.Drawing.Point(3, 190)
        Me.lYeC.Name = "lYeC"
        Me.lYeC.Size = New System.Drawing.Size(38, 14)
        Me.lYeC.TabIndex = 1
        '
        'lLiC
        '
        Me.lLiC.BackColor = System.Drawing.Color.Lime
        Me.lLiC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lLiC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLiC.Location = New System.Drawing.Point(3, 173)
        Me.lLiC.Name = "lLiC"
        Me.lLiC.Size = New System.Drawing.Size(38, 14)
        Me.lLiC.TabIndex = 1
        '
        'lReC
        '
        Me.lReC.BackColor = System.Drawing.Color.Red
        Me.lReC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lReC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lReC.Location = New System.Drawing.Point(3, 156)
        Me.lReC.Name = "lReC"
        Me.lReC.Size = New System.Drawing.Size(38, 14)
        Me.lReC.TabIndex = 1
        '
        'lSiC
        '
        Me.lSiC.BackColor = System.Drawing.Color.Silver
        Me.lSiC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lSiC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lSiC.Location = New System.Drawing.Point(3, 139)
        Me.lSiC.Name = "lSiC"
        Me.lSiC.Size = New System.Drawing.Size(38, 14)
        Me.lSiC.TabIndex = 1
        '
        'lGraC
        '
        Me.lGraC.BackColor = System.Drawing.Color.Gray
        Me.lGraC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lGraC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGraC.Location = New System.Drawing.Point(3, 122)
        Me.lGraC.Name = "lGraC"
        Me.lGraC.Size = New System.Drawing.Size(38, 14)
        Me.lGraC.TabIndex = 1
        '
        'lTeC
        '
        Me.lTeC.BackColor = System.Drawing.Color.Teal
        Me.lTeC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lTeC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lTeC.Location = New System.Drawing.Point(3, 105)
        Me.lTeC.Name = "lTeC"
        Me.lTeC.Size = New System.Drawing.Size(38, 14)
        Me.lTeC.TabIndex = 1
        '
        'lPuC
        '
        Me.lPuC.BackColor = System.Drawing.Color.Purple
        Me.lPuC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPuC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lPuC.Location = New System.Drawing.Point(3, 88)
        Me.lPuC.Name = "lPuC"
        Me.lPuC.Size = New System.Drawing.Size(38, 14)
        Me.lPuC.TabIndex = 1
        '
        'lNaC
        '
        Me.lNaC.BackColor = System.Drawing.Color.Navy
        Me.lNaC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lNaC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lNaC.Location = New System.Drawing.Point(3, 71)
        Me.lNaC.Name = "lNaC"
        Me.lNaC.Size = New System.Drawing.Size(38, 14)
        Me.lNaC.TabIndex = 1
        '
        'lOlC
        '
        Me.lOlC.BackColor = System.Drawing.Color.Olive
        Me.lOlC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lOlC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lOlC.Location = New System.Drawing.Point(3, 54)
        Me.lOlC.Name = "lOlC"
        Me.lOlC.Size = New System.Drawing.Size(38, 14)
        Me.lOlC.TabIndex = 1
        '
        'lGrC
        '
        Me.lGrC.BackColor = System.Drawing.Color.Green
        Me.lGrC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lGrC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lGrC.Location = New System.Drawing.Point(3, 37)
        Me.lGrC.Name = "lGrC"
        Me.lGrC.Size = New System.Drawing.Size(38, 14)
        Me.lGrC.TabIndex = 1
        '
        'lMaC
        '
        Me.lMaC.BackColor = System.Drawing.Color.Maroon
        Me.lMaC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lMaC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lMaC.Location = New System.Drawing.Point(3, 20)
        Me.lMaC.Name = "lMaC"
        Me.lMaC.Size = New System.Drawing.Size(38, 14)
        Me.lMaC.TabIndex = 1
        '
        'lBlC
        '
        Me.lBlC.BackColor = System.Drawing.Color.Black
        Me.lBlC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lBlC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lBlC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lBlC.Location = New System.Drawing.Point(3, 3)
        Me.lBlC.Name = "lBlC"
        Me.lBlC.Size = New System.Drawing.Size(38, 14)
        Me.lBlC.TabIndex = 0
        '
        'pHTMLToolbar
        '
        Me.pHTMLToolbar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pHTMLToolbar.Controls.Add(Me.bBackground)
        Me.pHTMLToolbar.Controls.Add(Me.bLine)
        Me.pHTMLToolbar.Controls.Add(Me.bImg)
        Me.pHTMLToolbar.Controls.Add(Me.bLink)
        Me.pHTMLToolbar.Controls.Add(Me.bRLink)
        Me.pHTMLToolbar.Controls.Add(Me.bRight)
        Me.pHTMLToolbar.Controls.Add(Me.bLeft)
        Me.pHTMLToolbar.Controls.Add(Me.bCenter)
        Me.pHTMLToolbar.Controls.Add(Me.bInc)
        Me.pHTMLToolbar.Controls.Add(Me.bSymbol)
        Me.pHTMLToolbar.Controls.Add(Me.bNum)
        Me.pHTMLToolbar.Controls.Add(Me.bDec)
        Me.pHTMLToolbar.Controls.Add(Me.bBack)
        Me.pHTMLToolbar.Controls.Add(Me.bUnderline)
        Me.pHTMLToolbar.Controls.Add(Me.bFore)
        Me.pHTMLToolbar.Controls.Add(Me.bItalic)
        Me.pHTMLToolbar.Controls.Add(Me.cbFontSize)
        Me.pHTMLToolbar.Controls.Add(Me.cbFontName)
        Me.pHTMLToolbar.Controls.Add(Me.bBold)
        Me.pHTMLToolbar.Location = New System.Drawing.Point(6, 0)
        Me.pHTMLToolbar.Name = "pHTMLToolbar"
        Me.pHTMLToolbar.Size = New System.Drawing.Size(662, 20)
        Me.pHTMLToolbar.TabIndex = 50
        '
        'bBackground
        '
        Me.bBackground.AccessibleName = "bg"
        Me.bBackground.AutoSize = True
        Me.bBackground.FlatAppearance.BorderSize = 0
        Me.bBackground.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bBackground.Image = Global.My.Resources.Resources.background16
        Me.bBackground.Location = New System.Drawing.Point(637, -3)
        Me.bBackground.Name = "bBackground"
        Me.bBackground.Size = New System.Drawing.Size(22, 22)
        Me.bBackground.TabIndex = 42
        Me.bBackground.UseVisualStyleBackColor = True
        '
        'bLine
        '
        Me.bLine.AccessibleName = "line"
        Me.bLine.AutoSize = True
        Me.bLine.FlatAppearance.BorderSize = 0
        Me.bLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bLine.Image = Global.My.Resources.Resources.line16
        Me.bLine.Location = New System.Drawing.Point(615, -3)
        Me.bLine.Name = "bLine"
        Me.bLine.Size = New System.Drawing.Size(22, 22)
        Me.bLine.TabIndex = 41
        Me.bLine.UseVisualStyleBackColor = True
        '
        'bImg
        '
        Me.bImg.AccessibleName = "add_image"
        Me.bImg.AutoSize = True
        Me.bImg.FlatAppearance.BorderSize = 0
        Me.bImg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bImg.Image = Global.My.Resources.Resources.picture16
        Me.bImg.Location = New System.Drawing.Point(593, -3)
        Me.bImg.Name = "bImg"
        Me.bImg.Size = New System.Drawing.Size(22, 22)
        Me.bImg.TabIndex = 40
        Me.bImg.UseVisualStyleBackColor = True
        '
        'bLink
        '
        Me.bLink.AccessibleName = "link"
        Me.bLink.AutoSize = True
        Me.bLink.FlatAppearance.BorderSize = 0
        Me.bLink.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bLink.Image = Global.My.Resources.Resources.link
        Me.bLink.Location = New System.Drawing.Point(549, -3)
        Me.bLink.Name = "bLink"
        Me.bLink.Size = New System.Drawing.Size(22, 22)
        Me.bLink.TabIndex = 39
        Me.bLink.UseVisualStyleBackColor = True
        '
        'bRLink
        '
        Me.bRLink.AccessibleName = "rlink"
        Me.bRLink.AutoSize = True
        Me.bRLink.FlatAppearance.BorderSize = 0
        Me.bRLink.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bRLink.Image = Global.My.Resources.Resources.unlink
        Me.bRLink.Location = New System.Drawing.Point(571, -3)
        Me.bRLink.Name = "bRLink"
        Me.bRLink.Size = New System.Drawing.Size(22, 22)
        Me.bRLink.TabIndex = 38
        Me.bRLink.UseVisualStyleBackColor = True
        '
        'bRight
        '
        Me.bRight.AccessibleName = "right"
        Me.bRight.AutoSize = True
        Me.bRight.FlatAppearance.BorderSize = 0
        Me.bRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bRight.Image = Global.My.Resources.Resources.right
        Me.bRight.Location = New System.Drawing.Point(526, -3)
        Me.bRight.Name = "bRight"
        Me.bRight.Size = New System.Drawing.Size(22, 22)
        Me.bRight.TabIndex = 40
        Me.bRight.UseVisualStyleBackColor = True
        '
        'bLeft
        '
        Me.bLeft.AccessibleName = "left"
        Me.bLeft.AutoSize = True
        Me.bLeft.FlatAppearance.BorderSize = 0
        Me.bLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bLeft.Image = Global.My.Resources.Resources.left
        Me.bLeft.Location = New System.Drawing.Point(482, -3)
        Me.bLeft.Name = "bLeft"
        Me.bLeft.Size = New System.Drawing.Size(22, 22)
        Me.bLeft.TabIndex = 39
        Me.bLeft.UseVisualStyleBackColor = True
        '
        'bCenter
        '
        Me.bCenter.AccessibleName = "center"
        Me.bCenter.AutoSize = True
        Me.bCenter.FlatAppearance.BorderSize = 0
        Me.bCenter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bCenter.Image = Global.My.Resources.Resources.center
        Me.bCenter.Location = New System.Drawing.Point(504, -3)
        Me.bCenter.Name = "bCenter"
        Me.bCenter.Size = New System.Drawing.Size(22, 22)
        Me.bCenter.TabIndex = 38
        Me.bCenter.UseVisualStyleBackColor = True
        '
        'bInc
        '
        Me.bInc.AccessibleName = "inc_ind"
        Me.bInc.AutoSize = True
        Me.bInc.FlatAppearance.BorderSize = 0
        Me.bInc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bInc.Image = Global.My.Resources.Resources.increase16
        Me.bInc.Location = New System.Drawing.Point(459, -3)
        Me.bInc.Name = "bInc"
        Me.bInc.Size = New System.Drawing.Size(22, 22)
        Me.bInc.TabIndex = 40
        Me.bInc.UseVisualStyleBackColor = True
        '
        'bSymbol
        '
        Me.bSymbol.AccessibleName = "sitem"
        Me.bSymbol.AutoSize = True
        Me.bSymbol.FlatAppearance.BorderSize = 0
        Me.bSymbol.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bSymbol.Image = Global.My.Resources.Resources.symbolitem16
        Me.bSymbol.Location = New System.Drawing.Point(415, -3)
        Me.bSymbol.Name = "bSymbol"
        Me.bSymbol.Size = New System.Drawing.Size(22, 22)
        Me.bSymbol.TabIndex = 39
        Me.bSymbol.UseVisualStyleBackColor = True
        '
        'bNum
        '
        Me.bNum.AccessibleName = "nitem"
        Me.bNum.AutoSize = True
        Me.bNum.FlatAppearance.BorderSize = 0
        Me.bNum.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bNum.Image = Global.My.Resources.Resources.numitem16
        Me.bNum.Location = New System.Drawing.Point(393, -3)
        Me.bNum.Name = "bNum"
        Me.bNum.Size = New System.Drawing.Size(22, 22)
        Me.bNum.TabIndex = 37
        Me.bNum.UseVisualStyleBackColor = True
        '
        'bDec
        '
        Me.bDec.AccessibleName = "dec_ind"
        Me.bDec.AutoSize = True
        Me.bDec.FlatAppearance.BorderSize = 0
        Me.bDec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bDec.Image = Global.My.Resources.Resources.decrease16
        Me.bDec.Location = New System.Drawing.Point(437, -3)
        Me.bDec.Name = "bDec"
        Me.bDec.Size = New System.Drawing.Size(22, 22)
        Me.bDec.TabIndex = 38
        Me.bDec.UseVisualStyleBackColor = True
        '
        'bBack
        '
        Me.bBack.AccessibleDescription = ""
        Me.bBack.AccessibleName = "bcolor"
        Me.bBack.AutoSize = True
        Me.bBack.FlatAppearance.BorderSize = 0
        Me.bBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bBack.Image = Global.My.Resources.Resources.backcolor16
        Me.bBack.Location = New System.Drawing.Point(370, -3)
        Me.bBack.Name = "bBack"
        Me.bBack.Size = New System.Drawing.Size(22, 22)
        Me.bBack.TabIndex = 40
        Me.bBack.UseVisualStyleBackColor = True
        '
        'bUnderline
        '
        Me.bUnderline.AccessibleDescription = ""
        Me.bUnderline.AccessibleName = "underline"
        Me.bUnderline.AutoSize = True
        Me.bUnderline.FlatAppearance.BorderSize = 0
        Me.bUnderline.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bUnderline.Image = Global.My.Resources.Resources.underline16
        Me.bUnderline.Location = New System.Drawing.Point(326, -3)
        Me.bUnderline.Name = "bUnderline"
        Me.bUnderline.Size = New System.Drawing.Size(22, 22)
        Me.bUnderline.TabIndex = 39
        Me.bUnderline.UseVisualStyleBackColor = True
        '
        'bFore
        '
        Me.bFore.AccessibleName = "fcolor"
        Me.bFore.AutoSize = True
        Me.bFore.FlatAppearance.BorderSize = 0
        Me.bFore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bFore.Image = Global.My.Resources.Resources.textcolorq6
        Me.bFore.Location = New System.Drawing.Point(348, -3)
        Me.bFore.Name = "bFore"
        Me.bFore.Size = New System.Drawing.Size(22, 22)
        Me.bFore.TabIndex = 38
        Me.bFore.UseVisualStyleBackColor = True
        '
        'bItalic
        '
        Me.bItalic.AccessibleName = "italic"
        Me.bItalic.AutoSize = True
        Me.bItalic.FlatAppearance.BorderSize = 0
        Me.bItalic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bItalic.Image = Global.My.Resources.Resources.italic16
        Me.bItalic.Location = New System.Drawing.Point(304, -3)
        Me.bItalic.Name = "bItalic"
        Me.bItalic.Size = New System.Drawing.Size(22, 22)
        Me.bItalic.TabIndex = 37
        Me.bItalic.UseVisualStyleBackColor = True
        '
        'cbFontSize
        '
        Me.cbFontSize.AccessibleName = "set_size"
        Me.cbFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontSize.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbFontSize.FormattingEnabled = True
        Me.cbFontSize.Items.AddRange(New Object() {"8", "10", "12", "14", "18", "24", "36"})
        Me.cbFontSize.Location = New System.Drawing.Point(243, -3)
        Me.cbFontSize.Name = "cbFontSize"
        Me.cbFontSize.Size = New System.Drawing.Size(39, 23)
        Me.cbFontSize.TabIndex = 36
        '
        'cbFontName
        '
        Me.cbFontName.AccessibleName = "set_font"
        Me.cbFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontName.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbFontName.FormattingEnabled = True
        Me.cbFontName.Location = New System.Drawing.Point(0, -3)
        Me.cbFontName.Name = "cbFontName"
        Me.cbFontName.Size = New System.Drawing.Size(244, 23)
        Me.cbFontName.TabIndex = 36
        '
        'bBold
        '
        Me.bBold.AccessibleName = "bold"
        Me.bBold.AutoSize = True
        Me.bBold.FlatAppearance.BorderSize = 0
        Me.bBold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bBold.Image = Global.My.Resources.Resources.bold16
        Me.bBold.Location = New System.Drawing.Point(282, -3)
        Me.bBold.Name = "bBold"
        Me.bBold.Size = New System.Drawing.Size(22, 22)
        Me.bBold.TabIndex = 34
        Me.bBold.UseVisualStyleBackColor = True
        '
        'wbDesign
        '
        Me.wbDesign.IsWebBrowserContextMenuEnabled = False
        Me.wbDesign.Location = New System.Drawing.Point(6, 20)
        Me.wbDesign.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbDesign.Name = "wbDesign"
        Me.wbDesign.Size = New System.Drawing.Size(799, 304)
        Me.wbDesign.TabIndex = 32
        '
        'tpSource
        '
        Me.tpSource.AccessibleDescription = "source"
        Me.tpSource.Controls.Add(Me.tbSource)
        Me.tpSource.ImageIndex = 1
        Me.tpSource.Location = New System.Drawing.Point(4, 25)
        Me.tpSource.Name = "tpSource"
        Me.tpSource.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSource.Size = New System.Drawing.Size(814, 346)
        Me.tpSource.TabIndex = 1
        Me.tpSource.Text = "Source"
        Me.tpSource.UseVisualStyleBackColor = True
        '
        'tbSource
        '
        Me.tbSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbSource.Location = New System.Drawing.Point(6, 9)
        Me.tbSource.MaxLength = 327670
        Me.tbSource.Multiline = True
        Me.tbSource.Name = "tbSource"
        Me.tbSource.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbSource.Size = New System.Drawing.Size(799, 304)
        Me.tbSource.TabIndex = 31
        '
        'tpPreview
        '
        Me.tpPreview.AccessibleDescription = "preview"
        Me.tpPreview.Controls.Add(Me.wbPreview)
        Me.tpPreview.ImageIndex = 2
        Me.tpPreview.Location = New System.Drawing.Point(4, 25)
        Me.tpPreview.Name = "tpPreview"
        Me.tpPreview.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPreview.Size = New System.Drawing.Size(814, 346)
        Me.tpPreview.TabIndex = 2
        Me.tpPreview.Text = "Preview"
        Me.tpPreview.UseVisualStyleBackColor = True
        '
        'wbPreview
        '
        Me.wbPreview.IsWebBrowserContextMenuEnabled = False
        Me.wbPreview.Location = New System.Drawing.Point(6, 9)
        Me.wbPreview.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbPreview.Name = "wbPreview"
        Me.wbPreview.Size = New System.Drawing.Size(799, 304)
        Me.wbPreview.TabIndex = 33
        '
        'ilTabs
        '
        Me.ilTabs.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilTabs.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilTabs.TransparentColor = System.Drawing.Color.Transparent
        '
        'pPriority
        '
        Me.pPriority.Controls.Add(Me.rbHigh)
        Me.pPriority.Controls.Add(Me.rbNormal)
        Me.pPriority.Controls.Add(Me.rbLow)
        Me.pPriority.Location = New System.Drawing.Point(399, 32)
        Me.pPriority.Name = "pPriority"
        Me.pPriority.Size = New System.Drawing.Size(185, 19)
        Me.pPriority.TabIndex = 38
        '
        'rbHigh
        '
        Me.rbHigh.AccessibleDescription = "high"
        Me.rbHigh.AutoSize = True
        Me.rbHigh.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbHigh.Location = New System.Drawing.Point(0, 0)
        Me.rbHigh.Name = "rbHigh"
        Me.rbHigh.Size = New System.Drawing.Size(51, 19)
        Me.rbHigh.TabIndex = 14
        Me.rbHigh.Text = "&High"
        Me.rbHigh.UseVisualStyleBackColor = True
        '
        'rbNormal
        '
        Me.rbNormal.AccessibleDescription = "normal_p"
        Me.rbNormal.AutoSize = True
        Me.rbNormal.Checked = True
        Me.rbNormal.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbNormal.Location = New System.Drawing.Point(60, 0)
        Me.rbNormal.Name = "rbNormal"
        Me.rbNormal.Size = New System.Drawing.Size(65, 19)
        Me.rbNormal.TabIndex = 15
        Me.rbNormal.TabStop = True
        Me.rbNormal.Text = "N&ormal"
        Me.rbNormal.UseVisualStyleBackColor = True
        '
        'rbLow
        '
        Me.rbLow.AccessibleDescription = "low"
        Me.rbLow.AutoSize = True
        Me.rbLow.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbLow.Location = New System.Drawing.Point(136, 0)
        Me.rbLow.Name = "rbLow"
        Me.rbLow.Size = New System.Drawing.Size(47, 19)
        Me.rbLow.TabIndex = 16
        Me.rbLow.Text = "&Low"
        Me.rbLow.UseVisualStyleBackColor = True
        '
        'tbSubject
        '
        Me.tbSubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbSubject.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tbSubject.Location = New System.Drawing.Point(117, 60)
        Me.tbSubject.Name = "tbSubject"
        Me.tbSubject.Size = New System.Drawing.Size(286, 23)
        Me.tbSubject.TabIndex = 41
        '
        'lAtts
        '
        Me.lAtts.AccessibleDescription = "atts"
        Me.lAtts.AutoSize = True
        Me.lAtts.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lAtts.Location = New System.Drawing.Point(9, 96)
        Me.lAtts.Name = "lAtts"
        Me.lAtts.Size = New System.Drawing.Size(75, 15)
        Me.lAtts.TabIndex = 42
        Me.lAtts.Text = "Attachments"
        Me.lAtts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lSubject
        '
        Me.lSubject.AccessibleDescription = "subject"
        Me.lSubject.AutoSize = True
        Me.lSubject.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lSubject.Location = New System.Drawing.Point(9, 64)
        Me.lSubject.Name = "lSubject"
        Me.lSubject.Size = New System.Drawing.Size(46, 15)
        Me.lSubject.TabIndex = 40
        Me.lSubject.Text = "S&ubject"
        Me.lSubject.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbName
        '
        Me.tbName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbName.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tbName.Location = New System.Drawing.Point(117, 0)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(331, 23)
        Me.tbName.TabIndex = 28
        '
        'lPriority
        '
        Me.lPriority.AccessibleDescription = "priority"
        Me.lPriority.AutoSize = True
        Me.lPriority.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lPriority.Location = New System.Drawing.Point(342, 34)
        Me.lPriority.Name = "lPriority"
        Me.lPriority.Size = New System.Drawing.Size(45, 15)
        Me.lPriority.TabIndex = 37
        Me.lPriority.Text = "Priority"
        Me.lPriority.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lType
        '
        Me.lType.AccessibleDescription = "etype"
        Me.lType.AutoSize = True
        Me.lType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lType.Location = New System.Drawing.Point(9, 34)
        Me.lType.Name = "lType"
        Me.lType.Size = New System.Drawing.Size(65, 15)
        Me.lType.TabIndex = 34
        Me.lType.Text = "eMail Type"
        Me.lType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lName
        '
        Me.lName.AccessibleDescription = "temp_name"
        Me.lName.AutoSize = True
        Me.lName.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lName.Location = New System.Drawing.Point(9, 4)
        Me.lName.Name = "lName"
        Me.lName.Size = New System.Drawing.Size(92, 15)
        Me.lName.TabIndex = 27
        Me.lName.Text = "Template &Name"
        Me.lName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbRich
        '
        Me.rbRich.AccessibleDescription = "rtext_s"
        Me.rbRich.AutoSize = True
        Me.rbRich.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbRich.Location = New System.Drawing.Point(208, 32)
        Me.rbRich.Name = "rbRich"
        Me.rbRich.Size = New System.Drawing.Size(117, 19)
        Me.rbRich.TabIndex = 36
        Me.rbRich.Text = "Rich Text (H&TML)"
        Me.rbRich.UseVisualStyleBackColor = True
        '
        'cbDFT
        '
        Me.cbDFT.AccessibleDescription = "dft_s"
        Me.cbDFT.AutoSize = True
        Me.cbDFT.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbDFT.Location = New System.Drawing.Point(641, 2)
        Me.cbDFT.Name = "cbDFT"
        Me.cbDFT.Size = New System.Drawing.Size(159, 19)
        Me.cbDFT.TabIndex = 60
        Me.cbDFT.Text = "Default &Festival Template"
        Me.cbDFT.UseVisualStyleBackColor = True
        '
        'cbDBT
        '
        Me.cbDBT.AccessibleDescription = "dbt_s"
        Me.cbDBT.AutoSize = True
        Me.cbDBT.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbDBT.Location = New System.Drawing.Point(457, 2)
        Me.cbDBT.Name = "cbDBT"
        Me.cbDBT.Size = New System.Drawing.Size(164, 19)
        Me.cbDBT.TabIndex = 59
        Me.cbDBT.Text = "Default &Birthday Template"
        Me.cbDBT.UseVisualStyleBackColor = True
        '
        'cbRRR
        '
        Me.cbRRR.AccessibleDescription = "rrr_s"
        Me.cbRRR.AutoSize = True
        Me.cbRRR.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbRRR.Location = New System.Drawing.Point(593, 32)
        Me.cbRRR.Name = "cbRRR"
        Me.cbRRR.Size = New System.Drawing.Size(139, 19)
        Me.cbRRR.TabIndex = 29
        Me.cbRRR.Text = "&Request Read Receipt"
        Me.cbRRR.UseVisualStyleBackColor = True
        '
        'rbPlain
        '
        Me.rbPlain.AccessibleDescription = "ptext_s"
        Me.rbPlain.AutoSize = True
        Me.rbPlain.Checked = True
        Me.rbPlain.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbPlain.Location = New System.Drawing.Point(117, 32)
        Me.rbPlain.Name = "rbPlain"
        Me.rbPlain.Size = New System.Drawing.Size(76, 19)
        Me.rbPlain.TabIndex = 35
        Me.rbPlain.TabStop = True
        Me.rbPlain.Text = "&Plain Text"
        Me.rbPlain.UseVisualStyleBackColor = True
        '
        'tbBody
        '
        Me.tbBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbBody.Location = New System.Drawing.Point(0, 123)
        Me.tbBody.MaxLength = 327670
        Me.tbBody.Multiline = True
        Me.tbBody.Name = "tbBody"
        Me.tbBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbBody.Size = New System.Drawing.Size(800, 375)
        Me.tbBody.TabIndex = 53
        '
        'tlvAtts
        '
        Me.tlvAtts.AccessibleName = "att_tip"
        Me.tlvAtts.AllowDrop = True
        Me.tlvAtts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tlvAtts.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tlvAtts.Location = New System.Drawing.Point(117, 92)
        Me.tlvAtts.Name = "tlvAtts"
        Me.tlvAtts.Scrollable = False
        Me.tlvAtts.Size = New System.Drawing.Size(619, 22)
        Me.tlvAtts.SmallImageList = Me.ilAtts
        Me.tlvAtts.TabIndex = 43
        Me.tlvAtts.UseCompatibleStateImageBehavior = False
        Me.tlvAtts.View = System.Windows.Forms.View.SmallIcon
        '
        'ilAtts
        '
        Me.ilAtts.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilAtts.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilAtts.TransparentColor = System.Drawing.Color.Transparent
        '
        'bShow
        '
        Me.bShow.AccessibleName = "show_temp"
        Me.bShow.AutoSize = True
        Me.bShow.BackColor = System.Drawing.SystemColors.Control
        Me.bShow.FlatAppearance.BorderSize = 0
        Me.bShow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bShow.Image = Global.My.Resources.Resources.right8_11
        Me.bShow.Location = New System.Drawing.Point(-4, 11)
        Me.bShow.Name = "bShow"
        Me.bShow.Size = New System.Drawing.Size(14, 17)
        Me.bShow.TabIndex = 43
        Me.bShow.UseVisualStyleBackColor = False
        Me.bShow.Visible = False
        '
        'bHide
        '
        Me.bHide.AccessibleName = "hide_temp"
        Me.bHide.AutoSize = True
        Me.bHide.BackColor = System.Drawing.SystemColors.Window
        Me.bHide.FlatAppearance.BorderSize = 0
        Me.bHide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bHide.Image = Global.My.Resources.Resources.left8_11
        Me.bHide.Location = New System.Drawing.Point(178, 11)
        Me.bHide.Name = "bHide"
        Me.bHide.Size = New System.Drawing.Size(14, 17)
        Me.bHide.TabIndex = 42
        Me.bHide.UseVisualStyleBackColor = False
        '
        'lbTemps
        '
        Me.lbTemps.FormattingEnabled = True
        Me.lbTemps.HorizontalScrollbar = True
        Me.lbTemps.ItemHeight = 15
        Me.lbTemps.Location = New System.Drawing.Point(9, 9)
        Me.lbTemps.Name = "lbTemps"
        Me.lbTemps.Size = New System.Drawing.Size(185, 484)
        Me.lbTemps.TabIndex = 1
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        'cms
        '
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPic, Me.tsmiCol, Me.tsmiSound, Me.tss, Me.tsmiRPic, Me.tsmiRCol, Me.tsmiRSound})
        Me.cms.Name = "cms"
        Me.cms.Size = New System.Drawing.Size(225, 142)
        '
        'tsmiPic
        '
        Me.tsmiPic.AccessibleDescription = "bp"
        Me.tsmiPic.Name = "tsmiPic"
        Me.tsmiPic.Size = New System.Drawing.Size(224, 22)
        Me.tsmiPic.Text = "Background Picture..."
        '
        'tsmiCol
        '
        Me.tsmiCol.AccessibleDescription = "bc"
        Me.tsmiCol.Name = "tsmiCol"
        Me.tsmiCol.Size = New System.Drawing.Size(224, 22)
        Me.tsmiCol.Text = "Background Color..."
        '
        'tsmiSound
        '
        Me.tsmiSound.AccessibleDescription = "bs"
        Me.tsmiSound.Name = "tsmiSound"
        Me.tsmiSound.Size = New System.Drawing.Size(224, 22)
        Me.tsmiSound.Text = "Background Sound..."
        '
        'tss
        '
        Me.tss.Name = "tss"
        Me.tss.Size = New System.Drawing.Size(221, 6)
        '
        'tsmiRPic
        '
        Me.tsmiRPic.AccessibleDescription = "rbp"
        Me.tsmiRPic.Name = "tsmiRPic"
        Me.tsmiRPic.Size = New System.Drawing.Size(224, 22)
        Me.tsmiRPic.Text = "Remove Background Picture"
        '
        'tsmiRCol
        '
        Me.tsmiRCol.AccessibleDescription = "rbc"
        Me.tsmiRCol.Name = "tsmiRCol"
        Me.tsmiRCol.Size = New System.Drawing.Size(224, 22)
        Me.tsmiRCol.Text = "Remove Background Color"
        '
        'tsmiRSound
        '
        Me.tsmiRSound.AccessibleDescription = "rbs"
        Me.tsmiRSound.Name = "tsmiRSound"
        Me.tsmiRSound.Size = New System.Drawing.Size(224, 22)
        Me.tsmiRSound.Text = "Remove Background Sound"
        '
        'msShortcuts
        '
        Me.msShortcuts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiShortcuts})
        Me.msShortcuts.Location = New System.Drawing.Point(0, 0)
        Me.msShortcuts.Name = "msShortcuts"
        Me.msShortcuts.Size = New System.Drawing.Size(1009, 24)
        Me.msShortcuts.TabIndex = 10
        Me.msShortcuts.Text = "MenuStrip1"
        Me.msShortcuts.Visible = False
        '
        'tsmiShortcuts
        '
        Me.tsmiShortcuts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiNewS, Me.tsmiEditS, Me.tsmiCopyS, Me.tsmiDelS, Me.tsmiSaveS, Me.tsmiCancelS, Me.tsmiSearchS, Me.tsmiExpandS, Me.tsmiHelpS})
        Me.tsmiShortcuts.Name = "tsmiShortcuts"
        Me.tsmiShortcuts.Size = New System.Drawing.Size(69, 20)
        Me.tsmiShortcuts.Text = "Shortcuts"
        '
        'tsmiNewS
        '
        Me.tsmiNewS.Name = "tsmiNewS"
        Me.tsmiNewS.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmiNewS.Size = New System.Drawing.Size(172, 22)
        Me.tsmiNewS.Text = "New"
        '
        'tsmiEditS
        '
        Me.tsmiEditS.Name = "tsmiEditS"
        Me.tsmiEditS.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmiEditS.Size = New System.Drawing.Size(172, 22)
        Me.tsmiEditS.Text = "Edit"
        '
        'tsmiCopyS
        '
        Me.tsmiCopyS.Name = "tsmiCopyS"
        Me.tsmiCopyS.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmiCopyS.Size = New System.Drawing.Size(172, 22)
        Me.tsmiCopyS.Text = "Copy"
        '
        'tsmiDelS
        '
        Me.tsmiDelS.Name = "tsmiDelS"
        Me.tsmiDelS.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tsmiDelS.Size = New System.Drawing.Size(172, 22)
        Me.tsmiDelS.Text = "Delete"
        '
        'tsmiSaveS
        '
        Me.tsmiSaveS.Name = "tsmiSaveS"
        Me.tsmiSaveS.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmiSaveS.Size = New System.Drawing.Size(172, 22)
        Me.tsmiSaveS.Text = "Save"
        '
        'tsmiCancelS
        '
        Me.tsmiCancelS.Name = "tsmiCancelS"
        Me.tsmiCancelS.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tsmiCancelS.Size = New System.Drawing.Size(172, 22)
        Me.tsmiCancelS.Text = "Cancel"
        '
        'tsmiSearchS
        '
        Me.tsmiSearchS.Name = "tsmiSearchS"
        Me.tsmiSearchS.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmiSearchS.Size = New System.Drawing.Size(172, 22)
        Me.tsmiSearchS.Text = "Search"
        '
        'tsmiExpandS
        '
        Me.tsmiExpandS.Name = "tsmiExpandS"
        Me.tsmiExpandS.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.tsmiExpandS.Size = New System.Drawing.Size(172, 22)
        Me.tsmiExpandS.Text = "Expand"
        '
        'tsmiHelpS
        '
        Me.tsmiHelpS.Name = "tsmiHelpS"
        Me.tsmiHelpS.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmiHelpS.Size = New System.Drawing.Size(172, 22)
        Me.tsmiHelpS.Text = "Help"
        '
        'TempsManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1009, 580)
        Me.Controls.Add(Me.msShortcuts)
        Me.Controls.Add(Me.tsc)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeyPreview = True
        Me.Name = "TempsManager"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "eMail Templates Manager"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.tsc.ContentPanel.ResumeLayout(False)
        Me.tsc.ContentPanel.PerformLayout()
        Me.tsc.TopToolStripPanel.ResumeLayout(False)
        Me.tsc.TopToolStripPanel.PerformLayout()
        Me.tsc.ResumeLayout(False)
        Me.tsc.PerformLayout()
        Me.pAll.ResumeLayout(False)
        Me.pAll.PerformLayout()
        Me.pAtts.ResumeLayout(False)
        Me.pAtts.PerformLayout()
        Me.tc.ResumeLayout(False)
        Me.tpDesign.ResumeLayout(False)
        Me.pColor.ResumeLayout(False)
        Me.pColor.PerformLayout()
        Me.pHTMLToolbar.ResumeLayout(False)
        Me.pHTMLToolbar.PerformLayout()
        Me.tpSource.ResumeLayout(False)
        Me.tpSource.PerformLayout()
        Me.tpPreview.ResumeLayout(False)
        Me.pPriority.ResumeLayout(False)
        Me.pPriority.PerformLayout()
        Me.cms.ResumeLayout(False)
        Me.msShortcuts.ResumeLayout(False)
        Me.msShortcuts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
