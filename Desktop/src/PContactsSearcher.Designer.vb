<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PContactsSearcher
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PContactsSearcher))
        Me.bCancel = New System.Windows.Forms.Button()
        Me.bSearch = New System.Windows.Forms.Button()
        Me.tbTitle = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbCategory = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbGender = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbNickname = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpF = New System.Windows.Forms.DateTimePicker()
        Me.tbEmail = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbLName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbMName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbFName = New System.Windows.Forms.TextBox()
        Me.tbFullName = New System.Windows.Forms.TextBox()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dtpT = New System.Windows.Forms.DateTimePicker()
        Me.rbAge = New System.Windows.Forms.RadioButton()
        Me.mtbF = New System.Windows.Forms.MaskedTextBox()
        Me.mtbT = New System.Windows.Forms.MaskedTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.rbBirthday = New System.Windows.Forms.RadioButton()
        Me.bView = New System.Windows.Forms.Button()
        Me.cbTemp = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(576, 236)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(110, 29)
        Me.bCancel.TabIndex = 30
        Me.bCancel.Text = "CANCEL"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bSearch
        '
        Me.bSearch.Location = New System.Drawing.Point(457, 236)
        Me.bSearch.Name = "bSearch"
        Me.bSearch.Size = New System.Drawing.Size(110, 29)
        Me.bSearch.TabIndex = 29
        Me.bSearch.Text = "SEARCH_S"
        Me.bSearch.UseVisualStyleBackColor = True
        '
        'tbTitle
        '
        Me.tbTitle.Location = New System.Drawing.Point(466, 133)
        Me.tbTitle.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbTitle.Name = "tbTitle"
        Me.tbTitle.Size = New System.Drawing.Size(220, 22)
        Me.tbTitle.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(354, 137)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 14)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "TITLE_S"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbCategory
        '
        Me.cbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCategory.FormattingEnabled = True
        Me.cbCategory.Location = New System.Drawing.Point(466, 164)
        Me.cbCategory.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbCategory.Name = "cbCategory"
        Me.cbCategory.Size = New System.Drawing.Size(220, 22)
        Me.cbCategory.TabIndex = 25
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(354, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 14)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "CATEGORY_S2"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbGender
        '
        Me.cbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGender.FormattingEnabled = True
        Me.cbGender.Location = New System.Drawing.Point(125, 164)
        Me.cbGender.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbGender.Name = "cbGender"
        Me.cbGender.Size = New System.Drawing.Size(220, 22)
        Me.cbGender.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(9, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 14)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "GENDER_S"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbNickname
        '
        Me.tbNickname.Location = New System.Drawing.Point(125, 133)
        Me.tbNickname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbNickname.Name = "tbNickname"
        Me.tbNickname.Size = New System.Drawing.Size(220, 22)
        Me.tbNickname.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(9, 137)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 14)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "NICKNAME_S"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpF
        '
        Me.dtpF.CustomFormat = ""
        Me.dtpF.Enabled = False
        Me.dtpF.Location = New System.Drawing.Point(125, 71)
        Me.dtpF.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpF.Name = "dtpF"
        Me.dtpF.Size = New System.Drawing.Size(220, 22)
        Me.dtpF.TabIndex = 9
        '
        'tbEmail
        '
        Me.tbEmail.Location = New System.Drawing.Point(466, 102)
        Me.tbEmail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(220, 22)
        Me.tbEmail.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(354, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 14)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "EMAIL_S"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(354, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 14)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "FULL_NAME_S"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbLName
        '
        Me.tbLName.Location = New System.Drawing.Point(125, 40)
        Me.tbLName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbLName.Name = "tbLName"
        Me.tbLName.Size = New System.Drawing.Size(220, 22)
        Me.tbLName.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 14)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "LAST_NAME_S"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbMName
        '
        Me.tbMName.Location = New System.Drawing.Point(466, 9)
        Me.tbMName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbMName.Name = "tbMName"
        Me.tbMName.Size = New System.Drawing.Size(220, 22)
        Me.tbMName.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(354, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "MIDDLE_NAME_S"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "FIRST_NAME_S"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbFName
        '
        Me.tbFName.Location = New System.Drawing.Point(125, 9)
        Me.tbFName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbFName.Name = "tbFName"
        Me.tbFName.Size = New System.Drawing.Size(220, 22)
        Me.tbFName.TabIndex = 1
        '
        'tbFullName
        '
        Me.tbFullName.Location = New System.Drawing.Point(466, 40)
        Me.tbFullName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbFullName.Name = "tbFullName"
        Me.tbFullName.Size = New System.Drawing.Size(220, 22)
        Me.tbFullName.TabIndex = 7
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = -174
        Me.LineShape1.X2 = 829
        Me.LineShape1.Y1 = 226
        Me.LineShape1.Y2 = 226
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(695, 274)
        Me.ShapeContainer1.TabIndex = 30
        Me.ShapeContainer1.TabStop = False
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(354, 75)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(103, 14)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "TO_S"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpT
        '
        Me.dtpT.CustomFormat = ""
        Me.dtpT.Enabled = False
        Me.dtpT.Location = New System.Drawing.Point(466, 71)
        Me.dtpT.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpT.Name = "dtpT"
        Me.dtpT.Size = New System.Drawing.Size(220, 22)
        Me.dtpT.TabIndex = 11
        '
        'rbAge
        '
        Me.rbAge.Checked = True
        Me.rbAge.Location = New System.Drawing.Point(9, 104)
        Me.rbAge.Name = "rbAge"
        Me.rbAge.Size = New System.Drawing.Size(107, 18)
        Me.rbAge.TabIndex = 12
        Me.rbAge.TabStop = True
        Me.rbAge.Text = "AGE_FRO"
        Me.rbAge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbAge.UseVisualStyleBackColor = True
        '
        'mtbF
        '
        Me.mtbF.HidePromptOnLeave = True
        Me.mtbF.Location = New System.Drawing.Point(125, 102)
        Me.mtbF.Mask = "000"
        Me.mtbF.Name = "mtbF"
        Me.mtbF.Size = New System.Drawing.Size(60, 22)
        Me.mtbF.TabIndex = 13
        '
        'mtbT
        '
        Me.mtbT.HidePromptOnLeave = True
        Me.mtbT.Location = New System.Drawing.Point(285, 102)
        Me.mtbT.Mask = "000"
        Me.mtbT.Name = "mtbT"
        Me.mtbT.Size = New System.Drawing.Size(60, 22)
        Me.mtbT.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(194, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 14)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "TO_S2"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbBirthday
        '
        Me.rbBirthday.Location = New System.Drawing.Point(9, 73)
        Me.rbBirthday.Name = "rbBirthday"
        Me.rbBirthday.Size = New System.Drawing.Size(107, 18)
        Me.rbBirthday.TabIndex = 8
        Me.rbBirthday.Text = "BIR_FRO"
        Me.rbBirthday.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbBirthday.UseVisualStyleBackColor = True
        '
        'bView
        '
        Me.bView.AutoSize = True
        Me.bView.FlatAppearance.BorderSize = 0
        Me.bView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bView.Image = CType(resources.GetObject("bView.Image"), System.Drawing.Image)
        Me.bView.Location = New System.Drawing.Point(664, 195)
        Me.bView.Name = "bView"
        Me.bView.Size = New System.Drawing.Size(22, 22)
        Me.bView.TabIndex = 28
        Me.bView.UseVisualStyleBackColor = True
        '
        'cbTemp
        '
        Me.cbTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTemp.FormattingEnabled = True
        Me.cbTemp.Location = New System.Drawing.Point(125, 195)
        Me.cbTemp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbTemp.Name = "cbTemp"
        Me.cbTemp.Size = New System.Drawing.Size(530, 22)
        Me.cbTemp.TabIndex = 27
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(9, 199)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 14)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "USE_TEMP_S2"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        'PContactsSearcher
        '
        Me.AcceptButton = Me.bSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(695, 274)
        Me.Controls.Add(Me.bView)
        Me.Controls.Add(Me.cbTemp)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.rbBirthday)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.mtbT)
        Me.Controls.Add(Me.mtbF)
        Me.Controls.Add(Me.rbAge)
        Me.Controls.Add(Me.dtpT)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.tbFullName)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bSearch)
        Me.Controls.Add(Me.tbTitle)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cbCategory)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cbGender)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbNickname)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dtpF)
        Me.Controls.Add(Me.tbEmail)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbLName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbMName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbFName)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PContactsSearcher"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SEARCH_CONTACTS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents bSearch As System.Windows.Forms.Button
    Friend WithEvents tbTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbGender As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbNickname As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpF As System.Windows.Forms.DateTimePicker
    Friend WithEvents tbEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbLName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbMName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbFName As System.Windows.Forms.TextBox
    Friend WithEvents tbFullName As System.Windows.Forms.TextBox
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpT As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbAge As System.Windows.Forms.RadioButton
    Friend WithEvents mtbF As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtbT As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents rbBirthday As System.Windows.Forms.RadioButton
    Friend WithEvents bView As System.Windows.Forms.Button
    Friend WithEvents cbTemp As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tt As System.Windows.Forms.ToolTip
End Class
