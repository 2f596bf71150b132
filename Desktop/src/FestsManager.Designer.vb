<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FestsManager
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.tlv = New TSSFL.UIControl.TListView()
        Me.chName = New System.Windows.Forms.ColumnHeader()
        Me.chDate = New System.Windows.Forms.ColumnHeader()
        Me.lName = New System.Windows.Forms.Label()
        Me.tbName = New System.Windows.Forms.TextBox()
        Me.lMonth = New System.Windows.Forms.Label()
        Me.cbMonth = New System.Windows.Forms.ComboBox()
        Me.rbFixed = New System.Windows.Forms.RadioButton()
        Me.nudDay = New System.Windows.Forms.NumericUpDown()
        Me.rbVar = New System.Windows.Forms.RadioButton()
        Me.nudNth = New System.Windows.Forms.NumericUpDown()
        Me.cbWday = New System.Windows.Forms.ComboBox()
        Me.lTemp = New System.Windows.Forms.Label()
        Me.cbTemp = New System.Windows.Forms.ComboBox()
        Me.bView = New System.Windows.Forms.Button()
        Me.gbRec = New System.Windows.Forms.GroupBox()
        Me.rbA = New System.Windows.Forms.RadioButton()
        Me.rbC = New System.Windows.Forms.RadioButton()
        Me.rbE = New System.Windows.Forms.RadioButton()
        Me.rbD = New System.Windows.Forms.RadioButton()
        Me.bCons = New System.Windows.Forms.Button()
        Me.tbCons = New System.Windows.Forms.TextBox()
        Me.bEmps = New System.Windows.Forms.Button()
        Me.tbEmps = New System.Windows.Forms.TextBox()
        Me.lAge = New System.Windows.Forms.Label()
        Me.nudFrom = New System.Windows.Forms.NumericUpDown()
        Me.lTo = New System.Windows.Forms.Label()
        Me.nudTo = New System.Windows.Forms.NumericUpDown()
        Me.lGender = New System.Windows.Forms.Label()
        Me.cbGender = New System.Windows.Forms.ComboBox()
        Me.lCat = New System.Windows.Forms.Label()
        Me.clbCat = New System.Windows.Forms.CheckedListBox()
        Me.bAdd = New System.Windows.Forms.Button()
        Me.bSave = New System.Windows.Forms.Button()
        Me.bDel = New System.Windows.Forms.Button()
        Me.bCancel = New System.Windows.Forms.Button()
        CType(Me.nudDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRec.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlv
        '
        Me.tlv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chDate})
        Me.tlv.FullRowSelect = True
        Me.tlv.GridLines = True
        Me.tlv.HideSelection = False
        Me.tlv.Location = New System.Drawing.Point(9, 9)
        Me.tlv.MultiSelect = False
        Me.tlv.Name = "tlv"
        Me.tlv.Size = New System.Drawing.Size(542, 190)
        Me.tlv.TabIndex = 0
        Me.tlv.UseCompatibleStateImageBehavior = False
        Me.tlv.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Tag = "name"
        Me.chName.Text = "Name"
        Me.chName.Width = 300
        '
        'chDate
        '
        Me.chDate.Tag = "date2"
        Me.chDate.Text = "Date"
        Me.chDate.Width = 220
        '
        'lName
        '
        Me.lName.AccessibleDescription = "name"
        Me.lName.AutoSize = True
        Me.lName.Location = New System.Drawing.Point(9, 212)
        Me.lName.Name = "lName"
        Me.lName.TabIndex = 1
        Me.lName.Text = "Name"
        '
        'tbName
        '
        Me.tbName.Location = New System.Drawing.Point(130, 209)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(421, 23)
        Me.tbName.TabIndex = 2
        '
        'lMonth
        '
        Me.lMonth.AccessibleDescription = "month2"
        Me.lMonth.AutoSize = True
        Me.lMonth.Location = New System.Drawing.Point(9, 241)
        Me.lMonth.Name = "lMonth"
        Me.lMonth.TabIndex = 3
        Me.lMonth.Text = "Month"
        '
        'cbMonth
        '
        Me.cbMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMonth.Location = New System.Drawing.Point(130, 238)
        Me.cbMonth.Name = "cbMonth"
        Me.cbMonth.Size = New System.Drawing.Size(150, 23)
        Me.cbMonth.TabIndex = 4
        '
        'rbFixed
        '
        Me.rbFixed.AccessibleDescription = "dom"
        Me.rbFixed.AutoSize = True
        Me.rbFixed.Location = New System.Drawing.Point(9, 268)
        Me.rbFixed.Name = "rbFixed"
        Me.rbFixed.TabIndex = 5
        Me.rbFixed.Text = "Day of month"
        '
        'nudDay
        '
        Me.nudDay.Location = New System.Drawing.Point(130, 266)
        Me.nudDay.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudDay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDay.Name = "nudDay"
        Me.nudDay.Size = New System.Drawing.Size(60, 23)
        Me.nudDay.TabIndex = 6
        Me.nudDay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rbVar
        '
        Me.rbVar.AccessibleDescription = "nth_wd"
        Me.rbVar.AutoSize = True
        Me.rbVar.Location = New System.Drawing.Point(9, 297)
        Me.rbVar.Name = "rbVar"
        Me.rbVar.TabIndex = 7
        Me.rbVar.Text = "Weekday (1-5)"
        '
        'nudNth
        '
        Me.nudNth.Location = New System.Drawing.Point(130, 295)
        Me.nudNth.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudNth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNth.Name = "nudNth"
        Me.nudNth.Size = New System.Drawing.Size(60, 23)
        Me.nudNth.TabIndex = 8
        Me.nudNth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cbWday
        '
        Me.cbWday.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbWday.Location = New System.Drawing.Point(200, 294)
        Me.cbWday.Name = "cbWday"
        Me.cbWday.Size = New System.Drawing.Size(150, 23)
        Me.cbWday.TabIndex = 9
        '
        'lTemp
        '
        Me.lTemp.AccessibleDescription = "ut"
        Me.lTemp.AutoSize = True
        Me.lTemp.Location = New System.Drawing.Point(9, 328)
        Me.lTemp.Name = "lTemp"
        Me.lTemp.TabIndex = 10
        Me.lTemp.Text = "Template"
        '
        'cbTemp
        '
        Me.cbTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTemp.Location = New System.Drawing.Point(130, 325)
        Me.cbTemp.Name = "cbTemp"
        Me.cbTemp.Size = New System.Drawing.Size(311, 23)
        Me.cbTemp.TabIndex = 11
        '
        'bView
        '
        Me.bView.AccessibleDescription = "vt"
        Me.bView.Location = New System.Drawing.Point(447, 324)
        Me.bView.Name = "bView"
        Me.bView.Size = New System.Drawing.Size(104, 25)
        Me.bView.TabIndex = 12
        Me.bView.Text = "View Template"
        Me.bView.UseVisualStyleBackColor = True
        '
        'gbRec
        '
        Me.gbRec.AccessibleDescription = "recs"
        Me.gbRec.Controls.Add(Me.rbA)
        Me.gbRec.Controls.Add(Me.rbC)
        Me.gbRec.Controls.Add(Me.rbE)
        Me.gbRec.Controls.Add(Me.rbD)
        Me.gbRec.Controls.Add(Me.bCons)
        Me.gbRec.Controls.Add(Me.tbCons)
        Me.gbRec.Controls.Add(Me.bEmps)
        Me.gbRec.Controls.Add(Me.tbEmps)
        Me.gbRec.Controls.Add(Me.lAge)
        Me.gbRec.Controls.Add(Me.nudFrom)
        Me.gbRec.Controls.Add(Me.lTo)
        Me.gbRec.Controls.Add(Me.nudTo)
        Me.gbRec.Controls.Add(Me.lGender)
        Me.gbRec.Controls.Add(Me.cbGender)
        Me.gbRec.Controls.Add(Me.lCat)
        Me.gbRec.Controls.Add(Me.clbCat)
        Me.gbRec.Location = New System.Drawing.Point(9, 357)
        Me.gbRec.Name = "gbRec"
        Me.gbRec.Size = New System.Drawing.Size(542, 200)
        Me.gbRec.TabIndex = 13
        Me.gbRec.TabStop = False
        Me.gbRec.Text = "Recipients"
        '
        'rbA
        '
        Me.rbA.AccessibleDescription = "all"
        Me.rbA.AutoSize = True
        Me.rbA.Location = New System.Drawing.Point(10, 22)
        Me.rbA.Name = "rbA"
        Me.rbA.TabIndex = 0
        Me.rbA.Text = "All"
        '
        'rbC
        '
        Me.rbC.AccessibleDescription = "main_contacts"
        Me.rbC.AutoSize = True
        Me.rbC.Location = New System.Drawing.Point(140, 22)
        Me.rbC.Name = "rbC"
        Me.rbC.TabIndex = 1
        Me.rbC.Text = "Contacts"
        '
        'rbE
        '
        Me.rbE.AccessibleDescription = "main_emps"
        Me.rbE.AutoSize = True
        Me.rbE.Location = New System.Drawing.Point(270, 22)
        Me.rbE.Name = "rbE"
        Me.rbE.TabIndex = 2
        Me.rbE.Text = "Employees"
        '
        'rbD
        '
        Me.rbD.AccessibleDescription = "rec_d"
        Me.rbD.AutoSize = True
        Me.rbD.Location = New System.Drawing.Point(400, 22)
        Me.rbD.Name = "rbD"
        Me.rbD.TabIndex = 3
        Me.rbD.Text = "These people"
        '
        'bCons
        '
        Me.bCons.AccessibleDescription = "sel_con"
        Me.bCons.Location = New System.Drawing.Point(10, 49)
        Me.bCons.Name = "bCons"
        Me.bCons.Size = New System.Drawing.Size(120, 25)
        Me.bCons.TabIndex = 4
        Me.bCons.Text = "Select Contacts"
        Me.bCons.UseVisualStyleBackColor = True
        '
        'tbCons
        '
        Me.tbCons.Location = New System.Drawing.Point(140, 50)
        Me.tbCons.Name = "tbCons"
        Me.tbCons.ReadOnly = True
        Me.tbCons.Size = New System.Drawing.Size(392, 23)
        Me.tbCons.TabIndex = 5
        '
        'bEmps
        '
        Me.bEmps.AccessibleDescription = "sel_emp"
        Me.bEmps.Location = New System.Drawing.Point(10, 79)
        Me.bEmps.Name = "bEmps"
        Me.bEmps.Size = New System.Drawing.Size(120, 25)
        Me.bEmps.TabIndex = 6
        Me.bEmps.Text = "Select Employees"
        Me.bEmps.UseVisualStyleBackColor = True
        '
        'tbEmps
        '
        Me.tbEmps.Location = New System.Drawing.Point(140, 80)
        Me.tbEmps.Name = "tbEmps"
        Me.tbEmps.ReadOnly = True
        Me.tbEmps.Size = New System.Drawing.Size(392, 23)
        Me.tbEmps.TabIndex = 7
        '
        'lAge
        '
        Me.lAge.AccessibleDescription = "age"
        Me.lAge.AutoSize = True
        Me.lAge.Location = New System.Drawing.Point(10, 114)
        Me.lAge.Name = "lAge"
        Me.lAge.TabIndex = 8
        Me.lAge.Text = "Age"
        '
        'nudFrom
        '
        Me.nudFrom.Location = New System.Drawing.Point(140, 111)
        Me.nudFrom.Maximum = New Decimal(New Integer() {169, 0, 0, 0})
        Me.nudFrom.Name = "nudFrom"
        Me.nudFrom.Size = New System.Drawing.Size(60, 23)
        Me.nudFrom.TabIndex = 9
        '
        'lTo
        '
        Me.lTo.AccessibleDescription = "to"
        Me.lTo.AutoSize = True
        Me.lTo.Location = New System.Drawing.Point(210, 114)
        Me.lTo.Name = "lTo"
        Me.lTo.TabIndex = 10
        Me.lTo.Text = "to"
        '
        'nudTo
        '
        Me.nudTo.Location = New System.Drawing.Point(240, 111)
        Me.nudTo.Maximum = New Decimal(New Integer() {169, 0, 0, 0})
        Me.nudTo.Name = "nudTo"
        Me.nudTo.Size = New System.Drawing.Size(60, 23)
        Me.nudTo.TabIndex = 11
        Me.nudTo.Value = New Decimal(New Integer() {169, 0, 0, 0})
        '
        'lGender
        '
        Me.lGender.AccessibleDescription = "gender"
        Me.lGender.AutoSize = True
        Me.lGender.Location = New System.Drawing.Point(320, 114)
        Me.lGender.Name = "lGender"
        Me.lGender.TabIndex = 12
        Me.lGender.Text = "Gender"
        '
        'cbGender
        '
        Me.cbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGender.Location = New System.Drawing.Point(400, 111)
        Me.cbGender.Name = "cbGender"
        Me.cbGender.Size = New System.Drawing.Size(132, 23)
        Me.cbGender.TabIndex = 13
        '
        'lCat
        '
        Me.lCat.AccessibleDescription = "categ"
        Me.lCat.AutoSize = True
        Me.lCat.Location = New System.Drawing.Point(10, 144)
        Me.lCat.Name = "lCat"
        Me.lCat.TabIndex = 14
        Me.lCat.Text = "Category"
        '
        'clbCat
        '
        Me.clbCat.CheckOnClick = True
        Me.clbCat.ColumnWidth = 95
        Me.clbCat.Location = New System.Drawing.Point(140, 141)
        Me.clbCat.MultiColumn = True
        Me.clbCat.Name = "clbCat"
        Me.clbCat.Size = New System.Drawing.Size(392, 50)
        Me.clbCat.TabIndex = 15
        '
        'bAdd
        '
        Me.bAdd.AccessibleDescription = "add_be"
        Me.bAdd.Location = New System.Drawing.Point(178, 566)
        Me.bAdd.Name = "bAdd"
        Me.bAdd.Size = New System.Drawing.Size(82, 27)
        Me.bAdd.TabIndex = 14
        Me.bAdd.Text = "Add"
        Me.bAdd.UseVisualStyleBackColor = True
        '
        'bSave
        '
        Me.bSave.AccessibleDescription = "save"
        Me.bSave.Location = New System.Drawing.Point(275, 566)
        Me.bSave.Name = "bSave"
        Me.bSave.Size = New System.Drawing.Size(82, 27)
        Me.bSave.TabIndex = 15
        Me.bSave.Text = "Save"
        Me.bSave.UseVisualStyleBackColor = True
        '
        'bDel
        '
        Me.bDel.AccessibleDescription = "del2"
        Me.bDel.Location = New System.Drawing.Point(372, 566)
        Me.bDel.Name = "bDel"
        Me.bDel.Size = New System.Drawing.Size(82, 27)
        Me.bDel.TabIndex = 16
        Me.bDel.Text = "Delete"
        Me.bDel.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(469, 566)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(82, 27)
        Me.bCancel.TabIndex = 17
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'FestsManager
        '
        Me.AccessibleDescription = "fm"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(560, 602)
        Me.Controls.Add(Me.tlv)
        Me.Controls.Add(Me.lName)
        Me.Controls.Add(Me.tbName)
        Me.Controls.Add(Me.lMonth)
        Me.Controls.Add(Me.cbMonth)
        Me.Controls.Add(Me.rbFixed)
        Me.Controls.Add(Me.nudDay)
        Me.Controls.Add(Me.rbVar)
        Me.Controls.Add(Me.nudNth)
        Me.Controls.Add(Me.cbWday)
        Me.Controls.Add(Me.lTemp)
        Me.Controls.Add(Me.cbTemp)
        Me.Controls.Add(Me.bView)
        Me.Controls.Add(Me.gbRec)
        Me.Controls.Add(Me.bAdd)
        Me.Controls.Add(Me.bSave)
        Me.Controls.Add(Me.bDel)
        Me.Controls.Add(Me.bCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FestsManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Festivals Manager"
        CType(Me.nudDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRec.ResumeLayout(False)
        Me.gbRec.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tlv As TSSFL.UIControl.TListView
    Friend WithEvents chName As ColumnHeader
    Friend WithEvents chDate As ColumnHeader
    Friend WithEvents lName As Label
    Friend WithEvents tbName As TextBox
    Friend WithEvents lMonth As Label
    Friend WithEvents cbMonth As ComboBox
    Friend WithEvents rbFixed As RadioButton
    Friend WithEvents nudDay As NumericUpDown
    Friend WithEvents rbVar As RadioButton
    Friend WithEvents nudNth As NumericUpDown
    Friend WithEvents cbWday As ComboBox
    Friend WithEvents lTemp As Label
    Friend WithEvents cbTemp As ComboBox
    Friend WithEvents bView As Button
    Friend WithEvents gbRec As GroupBox
    Friend WithEvents rbA As RadioButton
    Friend WithEvents rbC As RadioButton
    Friend WithEvents rbE As RadioButton
    Friend WithEvents rbD As RadioButton
    Friend WithEvents bCons As Button
    Friend WithEvents tbCons As TextBox
    Friend WithEvents bEmps As Button
    Friend WithEvents tbEmps As TextBox
    Friend WithEvents lAge As Label
    Friend WithEvents nudFrom As NumericUpDown
    Friend WithEvents lTo As Label
    Friend WithEvents nudTo As NumericUpDown
    Friend WithEvents lGender As Label
    Friend WithEvents cbGender As ComboBox
    Friend WithEvents lCat As Label
    Friend WithEvents clbCat As CheckedListBox
    Friend WithEvents bAdd As Button
    Friend WithEvents bSave As Button
    Friend WithEvents bDel As Button
    Friend WithEvents bCancel As Button
End Class
