<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpsSearcher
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
        Me.bCancel = New System.Windows.Forms.Button()
        Me.bSearch = New System.Windows.Forms.Button()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.bDept = New System.Windows.Forms.Button()
        Me.tbDept = New System.Windows.Forms.TextBox()
        Me.lDept = New System.Windows.Forms.Label()
        Me.gbBirthday = New System.Windows.Forms.GroupBox()
        Me.lYear = New System.Windows.Forms.Label()
        Me.cbDayT = New System.Windows.Forms.ComboBox()
        Me.cbDayF = New System.Windows.Forms.ComboBox()
        Me.cbMonT = New System.Windows.Forms.ComboBox()
        Me.cbMonF = New System.Windows.Forms.ComboBox()
        Me.lDay = New System.Windows.Forms.Label()
        Me.lMonth = New System.Windows.Forms.Label()
        Me.mtbYearF = New System.Windows.Forms.MaskedTextBox()
        Me.lTo2 = New System.Windows.Forms.Label()
        Me.lTo4 = New System.Windows.Forms.Label()
        Me.lTo3 = New System.Windows.Forms.Label()
        Me.mtbYearT = New System.Windows.Forms.MaskedTextBox()
        Me.lAge = New System.Windows.Forms.Label()
        Me.lDate = New System.Windows.Forms.Label()
        Me.dtpT = New System.Windows.Forms.DateTimePicker()
        Me.dtpF = New System.Windows.Forms.DateTimePicker()
        Me.lTo0 = New System.Windows.Forms.Label()
        Me.mtbF = New System.Windows.Forms.MaskedTextBox()
        Me.mtbT = New System.Windows.Forms.MaskedTextBox()
        Me.lTo1 = New System.Windows.Forms.Label()
        Me.gbName = New System.Windows.Forms.GroupBox()
        Me.tbFName = New System.Windows.Forms.TextBox()
        Me.lFirst = New System.Windows.Forms.Label()
        Me.lMid = New System.Windows.Forms.Label()
        Me.tbMName = New System.Windows.Forms.TextBox()
        Me.lLast = New System.Windows.Forms.Label()
        Me.tbLName = New System.Windows.Forms.TextBox()
        Me.tbFullName = New System.Windows.Forms.TextBox()
        Me.lFull = New System.Windows.Forms.Label()
        Me.lNick = New System.Windows.Forms.Label()
        Me.tbNickName = New System.Windows.Forms.TextBox()
        Me.gbOther = New System.Windows.Forms.GroupBox()
        Me.cbGender = New System.Windows.Forms.ComboBox()
        Me.lEmail = New System.Windows.Forms.Label()
        Me.tbEmail = New System.Windows.Forms.TextBox()
        Me.lGender = New System.Windows.Forms.Label()
        Me.bView = New System.Windows.Forms.Button()
        Me.cbTemp = New System.Windows.Forms.ComboBox()
        Me.lTemp = New System.Windows.Forms.Label()
        Me.lTitle = New System.Windows.Forms.Label()
        Me.tbTitle = New System.Windows.Forms.TextBox()
        Me.gbBirthday.SuspendLayout()
        Me.gbName.SuspendLayout()
        Me.gbOther.SuspendLayout()
        Me.SuspendLayout()
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(610, 452)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(105, 27)
        Me.bCancel.TabIndex = 1
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bSearch
        '
        Me.bSearch.AccessibleDescription = "search2"
        Me.bSearch.Location = New System.Drawing.Point(532, 452)
        Me.bSearch.Name = "bSearch"
        Me.bSearch.Size = New System.Drawing.Size(105, 27)
        Me.bSearch.TabIndex = 0
        Me.bSearch.Text = "&Search"
        Me.bSearch.UseVisualStyleBackColor = True
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        'bDept
        '
        Me.bDept.Font = New System.Drawing.Font("Segoe UI", 7.0!, System.Drawing.FontStyle.Bold)
        Me.bDept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bDept.Location = New System.Drawing.Point(666, 52)
        Me.bDept.Name = "bDept"
        Me.bDept.Size = New System.Drawing.Size(22, 22)
        Me.bDept.TabIndex = 8
        Me.bDept.Text = "..."
        Me.bDept.UseVisualStyleBackColor = True
        '
        'tbDept
        '
        Me.tbDept.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbDept.Location = New System.Drawing.Point(468, 52)
        Me.tbDept.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbDept.Name = "tbDept"
        Me.tbDept.ReadOnly = True
        Me.tbDept.Size = New System.Drawing.Size(189, 23)
        Me.tbDept.TabIndex = 7
        '
        'lDept
        '
        Me.lDept.AccessibleDescription = "dept"
        Me.lDept.AutoSize = True
        Me.lDept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lDept.Location = New System.Drawing.Point(370, 55)
        Me.lDept.Name = "lDept"
        Me.lDept.Size = New System.Drawing.Size(70, 15)
        Me.lDept.TabIndex = 6
        Me.lDept.Text = "Department"
        Me.lDept.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbBirthday
        '
        Me.gbBirthday.AccessibleDescription = "birth"
        Me.gbBirthday.Controls.Add(Me.lYear)
        Me.gbBirthday.Controls.Add(Me.cbDayT)
        Me.gbBirthday.Controls.Add(Me.cbDayF)
        Me.gbBirthday.Controls.Add(Me.cbMonT)
        Me.gbBirthday.Controls.Add(Me.cbMonF)
        Me.gbBirthday.Controls.Add(Me.lDay)
        Me.gbBirthday.Controls.Add(Me.lMonth)
        Me.gbBirthday.Controls.Add(Me.mtbYearF)
        Me.gbBirthday.Controls.Add(Me.lTo2)
        Me.gbBirthday.Controls.Add(Me.lTo4)
        Me.gbBirthday.Controls.Add(Me.lTo3)
        Me.gbBirthday.Controls.Add(Me.mtbYearT)
        Me.gbBirthday.Controls.Add(Me.lAge)
        Me.gbBirthday.Controls.Add(Me.lDate)
        Me.gbBirthday.Controls.Add(Me.dtpT)
        Me.gbBirthday.Controls.Add(Me.dtpF)
        Me.gbBirthday.Controls.Add(Me.lTo0)
        Me.gbBirthday.Controls.Add(Me.mtbF)
        Me.gbBirthday.Controls.Add(Me.mtbT)
        Me.gbBirthday.Controls.Add(Me.lTo1)
        Me.gbBirthday.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.gbBirthday.Location = New System.Drawing.Point(9, 9)
        Me.gbBirthday.Name = "gbBirthday"
        Me.gbBirthday.Size = New System.Drawing.Size(707, 180)
        Me.gbBirthday.TabIndex = 100
        Me.gbBirthday.TabStop = False
        Me.gbBirthday.Text = "Birthday"
        '
        'lYear
        '
        Me.lYear.AccessibleDescription = "year"
        Me.lYear.AutoSize = True
        Me.lYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lYear.Location = New System.Drawing.Point(67, 87)
        Me.lYear.Name = "lYear"
        Me.lYear.Size = New System.Drawing.Size(30, 15)
        Me.lYear.TabIndex = 8
        Me.lYear.Text = "Year"
        Me.lYear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbDayT
        '
        Me.cbDayT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDayT.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbDayT.FormattingEnabled = True
        Me.cbDayT.Location = New System.Drawing.Point(486, 147)
        Me.cbDayT.Name = "cbDayT"
        Me.cbDayT.Size = New System.Drawing.Size(220, 23)
        Me.cbDayT.TabIndex = 19
        '
        'cbDayF
        '
        Me.cbDayF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDayF.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbDayF.FormattingEnabled = True
        Me.cbDayF.Location = New System.Drawing.Point(176, 147)
        Me.cbDayF.Name = "cbDayF"
        Me.cbDayF.Size = New System.Drawing.Size(220, 23)
        Me.cbDayF.TabIndex = 17
        '
        'cbMonT
        '
        Me.cbMonT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMonT.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbMonT.FormattingEnabled = True
        Me.cbMonT.Location = New System.Drawing.Point(486, 115)
        Me.cbMonT.Name = "cbMonT"
        Me.cbMonT.Size = New System.Drawing.Size(220, 23)
        Me.cbMonT.TabIndex = 15
        '
        'cbMonF
        '
        Me.cbMonF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMonF.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cbMonF.FormattingEnabled = True
        Me.cbMonF.Location = New System.Drawing.Point(142, 115)
        Me.cbMonF.Name = "cbMonF"
        Me.cbMonF.Size = New System.Drawing.Size(220, 23)
        Me.cbMonF.TabIndex = 13
        '
        'lDay
        '
        Me.lDay.AccessibleDescription = "dom"
        Me.lDay.AutoSize = True
        Me.lDay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lDay.Location = New System.Drawing.Point(71, 151)
        Me.lDay.Name = "lDay"
        Me.lDay.Size = New System.Drawing.Size(80, 15)
        Me.lDay.TabIndex = 16
        Me.lDay.Text = "Day of month"
        Me.lDay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lMonth
        '
        Me.lMonth.AccessibleDescription = "month2"
        Me.lMonth.AutoSize = True
        Me.lMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lMonth.Location = New System.Drawing.Point(67, 119)
        Me.lMonth.Name = "lMonth"
        Me.lMonth.Size = New System.Drawing.Size(43, 15)
        Me.lMonth.TabIndex = 12
        Me.lMonth.Text = "Month"
        Me.lMonth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mtbYearF
        '
        Me.mtbYearF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mtbYearF.HidePromptOnLeave = True
        Me.mtbYearF.Location = New System.Drawing.Point(152, 83)
        Me.mtbYearF.Mask = "0000"
        Me.mtbYearF.Name = "mtbYearF"
        Me.mtbYearF.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mtbYearF.Size = New System.Drawing.Size(220, 23)
        Me.mtbYearF.TabIndex = 9
        '
        'lTo2
        '
        Me.lTo2.AccessibleDescription = "to"
        Me.lTo2.AutoSize = True
        Me.lTo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lTo2.Location = New System.Drawing.Point(421, 87)
        Me.lTo2.Name = "lTo2"
        Me.lTo2.Size = New System.Drawing.Size(18, 15)
        Me.lTo2.TabIndex = 10
        Me.lTo2.Text = "to"
        Me.lTo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lTo4
        '
        Me.lTo4.AccessibleDescription = "to"
        Me.lTo4.AutoSize = True
        Me.lTo4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lTo4.Location = New System.Drawing.Point(424, 151)
        Me.lTo4.Name = "lTo4"
        Me.lTo4.Size = New System.Drawing.Size(18, 15)
        Me.lTo4.TabIndex = 18
        Me.lTo4.Text = "to"
        Me.lTo4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lTo3
        '
        Me.lTo3.AccessibleDescription = "to"
        Me.lTo3.AutoSize = True
        Me.lTo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lTo3.Location = New System.Drawing.Point(424, 119)
        Me.lTo3.Name = "lTo3"
        Me.lTo3.Size = New System.Drawing.Size(18, 15)
        Me.lTo3.TabIndex = 14
        Me.lTo3.Text = "to"
        Me.lTo3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mtbYearT
        '
        Me.mtbYearT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mtbYearT.HidePromptOnLeave = True
        Me.mtbYearT.Location = New System.Drawing.Point(465, 83)
        Me.mtbYearT.Mask = "0000"
        Me.mtbYearT.Name = "mtbYearT"
        Me.mtbYearT.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mtbYearT.Size = New System.Drawing.Size(220, 23)
        Me.mtbYearT.TabIndex = 11
        '
        'lAge
        '
        Me.lAge.AccessibleDescription = "age2"
        Me.lAge.AutoSize = True
        Me.lAge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lAge.Location = New System.Drawing.Point(19, 55)
        Me.lAge.Name = "lAge"
        Me.lAge.Size = New System.Drawing.Size(28, 15)
        Me.lAge.TabIndex = 4
        Me.lAge.Text = "Age"
        Me.lAge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lDate
        '
        Me.lDate.AccessibleDescription = "date2"
        Me.lDate.AutoSize = True
        Me.lDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lDate.Location = New System.Drawing.Point(19, 24)
        Me.lDate.Name = "lDate"
        Me.lDate.Size = New System.Drawing.Size(31, 15)
        Me.lDate.TabIndex = 0
        Me.lDate.Text = "Date"
        Me.lDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpT
        '
        Me.dtpT.CustomFormat = ""
        Me.dtpT.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.dtpT.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpT.Location = New System.Drawing.Point(416, 20)
        Me.dtpT.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpT.Name = "dtpT"
        Me.dtpT.Size = New System.Drawing.Size(220, 22)
        Me.dtpT.TabIndex = 3
        '
        'dtpF
        '
        Me.dtpF.CustomFormat = ""
        Me.dtpF.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.dtpF.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpF.Location = New System.Drawing.Point(107, 20)
        Me.dtpF.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpF.Name = "dtpF"
        Me.dtpF.Size = New System.Drawing.Size(220, 22)
        Me.dtpF.TabIndex = 1
        '
        'lTo0
        '
        Me.lTo0.AccessibleDescription = "to"
        Me.lTo0.AutoSize = True
        Me.lTo0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lTo0.Location = New System.Drawing.Point(360, 24)
        Me.lTo0.Name = "lTo0"
        Me.lTo0.Size = New System.Drawing.Size(18, 15)
        Me.lTo0.TabIndex = 2
        Me.lTo0.Text = "to"
        Me.lTo0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mtbF
        '
        Me.mtbF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mtbF.HidePromptOnLeave = True
        Me.mtbF.Location = New System.Drawing.Point(107, 51)
        Me.mtbF.Mask = "000"
        Me.mtbF.Name = "mtbF"
        Me.mtbF.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mtbF.Size = New System.Drawing.Size(220, 23)
        Me.mtbF.TabIndex = 5
        '
        'mtbT
        '
        Me.mtbT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mtbT.HidePromptOnLeave = True
        Me.mtbT.Location = New System.Drawing.Point(420, 51)
        Me.mtbT.Mask = "000"
        Me.mtbT.Name = "mtbT"
        Me.mtbT.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mtbT.Size = New System.Drawing.Size(220, 23)
        Me.mtbT.TabIndex = 7
        '
        'lTo1
        '
        Me.lTo1.AccessibleDescription = "to"
        Me.lTo1.AutoSize = True
        Me.lTo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lTo1.Location = New System.Drawing.Point(376, 55)
        Me.lTo1.Name = "lTo1"
        Me.lTo1.Size = New System.Drawing.Size(18, 15)
        Me.lTo1.TabIndex = 6
        Me.lTo1.Text = "to"
        Me.lTo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbName
        '
        Me.gbName.AccessibleDescription = "name"
        Me.gbName.Controls.Add(Me.tbFName)
        Me.gbName.Controls.Add(Me.lFirst)
        Me.gbName.Controls.Add(Me.lMid)
        Me.gbName.Controls.Add(Me.tbMName)
        Me.gbName.Controls.Add(Me.lLast)
        Me.gbName.Controls.Add(Me.tbLName)
        Me.gbName.Controls.Add(Me.tbFullName)
        Me.gbName.Controls.Add(Me.lFull)
        Me.gbName.Controls.Add(Me.lNick)
        Me.gbName.Controls.Add(Me.tbNickName)
        Me.gbName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.gbName.Location = New System.Drawing.Point(9, 198)
        Me.gbName.Name = "gbName"
        Me.gbName.Size = New System.Drawing.Size(701, 117)
        Me.gbName.TabIndex = 101
        Me.gbName.TabStop = False
        Me.gbName.Text = "Name"
        '
        'tbFName
        '
        Me.tbFName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbFName.Location = New System.Drawing.Point(113, 20)
        Me.tbFName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbFName.Name = "tbFName"
        Me.tbFName.Size = New System.Drawing.Size(220, 23)
        Me.tbFName.TabIndex = 1
        '
        'lFirst
        '
        Me.lFirst.AccessibleDescription = "fn"
        Me.lFirst.AutoSize = True
        Me.lFirst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lFirst.Location = New System.Drawing.Point(15, 24)
        Me.lFirst.Name = "lFirst"
        Me.lFirst.Size = New System.Drawing.Size(64, 15)
        Me.lFirst.TabIndex = 0
        Me.lFirst.Text = "&First Name"
        Me.lFirst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lMid
        '
        Me.lMid.AccessibleDescription = "mn"
        Me.lMid.AutoSize = True
        Me.lMid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lMid.Location = New System.Drawing.Point(364, 24)
        Me.lMid.Name = "lMid"
        Me.lMid.Size = New System.Drawing.Size(79, 15)
        Me.lMid.TabIndex = 2
        Me.lMid.Text = "&Middle Name"
        Me.lMid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbMName
        '
        Me.tbMName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbMName.Location = New System.Drawing.Point(468, 20)
        Me.tbMName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbMName.Name = "tbMName"
        Me.tbMName.Size = New System.Drawing.Size(220, 23)
        Me.tbMName.TabIndex = 3
        '
        'lLast
        '
        Me.lLast.AccessibleDescription = "ln"
        Me.lLast.AutoSize = True
        Me.lLast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lLast.Location = New System.Drawing.Point(6, 56)
        Me.lLast.Name = "lLast"
        Me.lLast.Size = New System.Drawing.Size(63, 15)
        Me.lLast.TabIndex = 4
        Me.lLast.Text = "&Last Name"
        Me.lLast.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbLName
        '
        Me.tbLName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbLName.Location = New System.Drawing.Point(113, 52)
        Me.tbLName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbLName.Name = "tbLName"
        Me.tbLName.Size = New System.Drawing.Size(220, 23)
        Me.tbLName.TabIndex = 5
        '
        'tbFullName
        '
        Me.tbFullName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbFullName.Location = New System.Drawing.Point(454, 52)
        Me.tbFullName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbFullName.Name = "tbFullName"
        Me.tbFullName.Size = New System.Drawing.Size(220, 23)
        Me.tbFullName.TabIndex = 7
        '
        'lFull
        '
        Me.lFull.AccessibleDescription = "fname"
        Me.lFull.AutoSize = True
        Me.lFull.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lFull.Location = New System.Drawing.Point(352, 56)
        Me.lFull.Name = "lFull"
        Me.lFull.Size = New System.Drawing.Size(61, 15)
        Me.lFull.TabIndex = 6
        Me.lFull.Text = "F&ull Name"
        Me.lFull.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lNick
        '
        Me.lNick.AccessibleDescription = "nick"
        Me.lNick.AutoSize = True
        Me.lNick.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lNick.Location = New System.Drawing.Point(15, 88)
        Me.lNick.Name = "lNick"
        Me.lNick.Size = New System.Drawing.Size(61, 15)
        Me.lNick.TabIndex = 8
        Me.lNick.Text = "&Nickname"
        Me.lNick.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbNickName
        '
        Me.tbNickName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbNickName.Location = New System.Drawing.Point(113, 84)
        Me.tbNickName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbNickName.Name = "tbNickName"
        Me.tbNickName.Size = New System.Drawing.Size(560, 23)
        Me.tbNickName.TabIndex = 9
        '
        'gbOther
        '
        Me.gbOther.AccessibleDescription = "other"
        Me.gbOther.Controls.Add(Me.cbGender)
        Me.gbOther.Controls.Add(Me.lEmail)
        Me.gbOther.Controls.Add(Me.tbEmail)
        Me.gbOther.Controls.Add(Me.bDept)
        Me.gbOther.Controls.Add(Me.lGender)
        Me.gbOther.Controls.Add(Me.tbDept)
        Me.gbOther.Controls.Add(Me.lDept)
        Me.gbOther.Controls.Add(Me.bView)
        Me.gbOther.Controls.Add(Me.cbTemp)
        Me.gbOther.Controls.Add(Me.lTemp)
        Me.gbOther.Controls.Add(Me.lTitle)
        Me.gbOther.Controls.Add(Me.tbTitle)
        Me.gbOther.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.gbOther.Location = New System.Drawing.Point(9, 324)
        Me.gbOther.Name = "gbOther"
        Me.gbOther.Size = New System.Drawing.Size(707, 117)
        Me.gbOther.TabIndex = 102
        Me.gbOther.TabStop = False
        Me.gbOther.Text = "Other"
        '
        'cbGender
        '
        Me.cbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGender.FormattingEnabled = True
        Me.cbGender.Location = New System.Drawing.Point(133, 52)
        Me.cbGender.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbGender.Name = "cbGender"
        Me.cbGender.Size = New System.Drawing.Size(220, 23)
        Me.cbGender.TabIndex = 5
        '
        'lEmail
        '
        Me.lEmail.AccessibleDescription = "ea"
        Me.lEmail.AutoSize = True
        Me.lEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lEmail.Location = New System.Drawing.Point(12, 24)
        Me.lEmail.Name = "lEmail"
        Me.lEmail.Size = New System.Drawing.Size(81, 15)
        Me.lEmail.TabIndex = 0
        Me.lEmail.Text = "&eMail Address"
        Me.lEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbEmail
        '
        Me.tbEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbEmail.Location = New System.Drawing.Point(109, 20)
        Me.tbEmail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(220, 23)
        Me.tbEmail.TabIndex = 1
        '
        'lGender
        '
        Me.lGender.AccessibleDescription = "gender"
        Me.lGender.AutoSize = True
        Me.lGender.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lGender.Location = New System.Drawing.Point(21, 56)
        Me.lGender.Name = "lGender"
        Me.lGender.Size = New System.Drawing.Size(45, 15)
        Me.lGender.TabIndex = 4
        Me.lGender.Text = "&Gender"
        Me.lGender.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bView
        '
        Me.bView.AccessibleName = "view_temp"
        Me.bView.AutoSize = True
        Me.bView.FlatAppearance.BorderSize = 0
        Me.bView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bView.Image = Global.My.Resources.Resources.preview16
        Me.bView.Location = New System.Drawing.Point(657, 84)
        Me.bView.Name = "bView"
        Me.bView.Size = New System.Drawing.Size(22, 22)
        Me.bView.TabIndex = 11
        Me.bView.UseVisualStyleBackColor = True
        '
        'cbTemp
        '
        Me.cbTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTemp.FormattingEnabled = True
        Me.cbTemp.Location = New System.Drawing.Point(133, 84)
        Me.cbTemp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbTemp.Name = "cbTemp"
        Me.cbTemp.Size = New System.Drawing.Size(523, 23)
        Me.cbTemp.TabIndex = 10
        '
        'lTemp
        '
        Me.lTemp.AccessibleDescription = "ut2"
        Me.lTemp.AutoSize = True
        Me.lTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lTemp.Location = New System.Drawing.Point(21, 88)
        Me.lTemp.Name = "lTemp"
        Me.lTemp.Size = New System.Drawing.Size(84, 15)
        Me.lTemp.TabIndex = 9
        Me.lTemp.Text = "Uses Tem&plate"
        Me.lTemp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lTitle
        '
        Me.lTitle.AccessibleDescription = "title"
        Me.lTitle.AutoSize = True
        Me.lTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lTitle.Location = New System.Drawing.Point(362, 24)
        Me.lTitle.Name = "lTitle"
        Me.lTitle.Size = New System.Drawing.Size(30, 15)
        Me.lTitle.TabIndex = 2
        Me.lTitle.Text = "T&itle"
        Me.lTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbTitle
        '
        Me.tbTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbTitle.Location = New System.Drawing.Point(459, 20)
        Me.tbTitle.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbTitle.Name = "tbTitle"
        Me.tbTitle.Size = New System.Drawing.Size(220, 23)
        Me.tbTitle.TabIndex = 3
        '
        'EmpsSearcher
        '
        Me.AcceptButton = Me.bSearch
        Me.AccessibleDescription = "se"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(734, 485)
        Me.Controls.Add(Me.gbOther)
        Me.Controls.Add(Me.gbName)
        Me.Controls.Add(Me.gbBirthday)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bSearch)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EmpsSearcher"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search Employees"
        Me.gbBirthday.ResumeLayout(False)
        Me.gbBirthday.PerformLayout()
        Me.gbName.ResumeLayout(False)
        Me.gbName.PerformLayout()
        Me.gbOther.ResumeLayout(False)
        Me.gbOther.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents bSearch As System.Windows.Forms.Button
    Friend WithEvents tt As ToolTip
    Friend WithEvents bDept As Button
    Friend WithEvents tbDept As TextBox
    Friend WithEvents lDept As Label
    Friend WithEvents gbBirthday As GroupBox
    Friend WithEvents lAge As Label
    Friend WithEvents lDate As Label
    Friend WithEvents dtpT As DateTimePicker
    Friend WithEvents dtpF As DateTimePicker
    Friend WithEvents lTo0 As Label
    Friend WithEvents mtbF As MaskedTextBox
    Friend WithEvents mtbT As MaskedTextBox
    Friend WithEvents lTo1 As Label
    Friend WithEvents lYear As Label
    Friend WithEvents cbDayT As ComboBox
    Friend WithEvents cbDayF As ComboBox
    Friend WithEvents cbMonT As ComboBox
    Friend WithEvents cbMonF As ComboBox
    Friend WithEvents lDay As Label
    Friend WithEvents lMonth As Label
    Friend WithEvents mtbYearF As MaskedTextBox
    Friend WithEvents lTo2 As Label
    Friend WithEvents lTo4 As Label
    Friend WithEvents lTo3 As Label
    Friend WithEvents mtbYearT As MaskedTextBox
    Friend WithEvents gbName As GroupBox
    Friend WithEvents tbFName As TextBox
    Friend WithEvents lFirst As Label
    Friend WithEvents lMid As Label
    Friend WithEvents tbMName As TextBox
    Friend WithEvents lLast As Label
    Friend WithEvents tbLName As TextBox
    Friend WithEvents tbFullName As TextBox
    Friend WithEvents lFull As Label
    Friend WithEvents lNick As Label
    Friend WithEvents tbNickName As TextBox
    Friend WithEvents gbOther As GroupBox
    Friend WithEvents cbGender As ComboBox
    Friend WithEvents lEmail As Label
    Friend WithEvents tbEmail As TextBox
    Friend WithEvents lGender As Label
    Friend WithEvents bView As Button
    Friend WithEvents cbTemp As ComboBox
    Friend WithEvents lTemp As Label
    Friend WithEvents lTitle As Label
    Friend WithEvents tbTitle As TextBox
End Class
